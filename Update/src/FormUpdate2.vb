Imports System.Net
Imports System.IO
Imports System.ComponentModel
Imports System.Configuration
Imports System.Web.Script.Serialization
Imports System.Data.OleDb
Imports System.Threading

''' <summary>
''' A Windows form that checks the update server for a newer build and downloads the listed files
''' into the application folder one at a time. After the last file it runs the matching SQL scripts
''' against the local database. It can also replace the whole database file, or run SQL from a text
''' file that the user picks.
''' </summary>
Public Class FormUpdate2
    ''' <summary>
    ''' Selects both the server folder that files come from and the script packages that are
    ''' applied. The values are 0 alpha, 1 beta, 2 _oldOS, 42 release and -1 previous; any other
    ''' value is treated as release. It starts as release.
    ''' </summary>
    Dim _mode As Integer = 42
    Private _host As String
    Private _username As String
    Private _password As String
    ''' <summary>
    ''' Holds the us_uid of the last script row that ParseSQLUpdates processed, which is then saved
    ''' as the database version setting.
    ''' </summary>
    Dim _databaseVersion As Integer
    Dim _conn As String = "Server=docs.example;Uid=update_user;Pwd=<password>;Database=apcupdate;"
    Dim _iConn As String = "Provider=IBMDA400;Data Source=db.example;Default Collection=PTFLIB;Block Size=128;User ID=db_user;Password=<db-password>;"
    Dim c2 As String = "Provider=IBMDA400;Data Source=updates.example;Default Collection=COADATA;User ID =db_user;Password=<db-password>;Block Size=128"
    Dim _database As String
    Dim _releaseUpdates As String = "http://docs.example/ead_updates.htm"
    Dim _betaUpdates As String = "http://docs.example/ead_updates_beta.htm"
    ''' <summary>
    ''' Built from the DocsServer setting when the form is created, unlike the release and beta
    ''' pages, which Load rebuilds from UpdateServer.
    ''' </summary>
    Dim _prevUpdates As String = My.Settings.DocsServer & "/ead_previous.htm"
    ''' <summary>
    ''' Together with _maxFiles, this indexes rows of the update_master table. DownloadFile reads
    ''' the row at this index, and DownloadComplete advances it until it reaches _maxFiles.
    ''' </summary>
    Private _currentFile As Integer = 0
    Private _maxFiles As Integer = 0
    ''' <summary>
    ''' Holds the file currently being fetched, so that the progress and completion handlers, which
    ''' only receive event args, know its name and expected size.
    ''' </summary>
    Private _filename As String
    Private _filesize As Integer
    ''' <summary>
    ''' Shared by both JSON responses in getUpdatesHTTP: the version check and the file list.
    ''' </summary>
    Dim JSON As New System.Web.Script.Serialization.JavaScriptSerializer()
    ''' <summary>
    ''' Passed as the key argument to the server-side decrypt_char function in both credential
    ''' queries.
    ''' </summary>
    Dim decryptHash As String = "<decrypt-key>"
    Dim canGetUpdates As Boolean = False
    ''' <summary>
    ''' True when the program was started with a command-line argument. It suppresses success
    ''' message boxes and ends the process once the downloads finish.
    ''' </summary>
    Private _autoUpdate As Boolean = False

    Private Sub FormUpdate2_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Writes every setting to updateSettings.xml so that ImportMySettings can restore them the
        ' next time the form loads.
        ExportMySettings()


    End Sub

    ''' <summary>
    ''' Ctrl shortcuts switch the update channel, or run the database download or open the main
    ''' form. F2, F3, R and G change _mode and the button caption; every one except F2 also points
    ''' the browser at that channel's notes page.
    ''' </summary>
    Private Sub FormUpdate2_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.Control = True Then
            If e.KeyCode = Keys.F2 Then
                _mode = 0
                Me.ButtonUpdate.Text = "&Update (Alpha)"
            End If
            If e.KeyCode = Keys.F3 Then
                _mode = 1
                Me.ButtonUpdate.Text = "&Update (Beta)"
                WebBrowser.Url = New Uri(_betaUpdates)
            End If
            If e.KeyCode = Keys.R Then
                _mode = 42
                Me.ButtonUpdate.Text = "&Update (Release)"
                WebBrowser.Url = New Uri(_releaseUpdates)
            End If
            If e.KeyCode = Keys.D Then
                ' Replaces data.mdb and then closes this form if it succeeds.
                DownloadDatabase()
            End If
            If e.KeyCode = Keys.G Then
                _mode = -1
                Me.ButtonUpdate.Text = "&Update (Previous)"
                WebBrowser.Url = New Uri(_prevUpdates)
            End If
            If e.KeyCode = Keys.O Then
                Dim frmMain As New FormMain
                frmMain.Show()

            End If

        End If
    End Sub

    ''' <summary>
    ''' Startup order matters: the page URLs are rebuilt from the UpdateServer setting before any
    ''' shortcut can use them, and settings are imported before the version label is read.
    ''' </summary>
    Private Sub FormUpdate2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "BelmeNia Updates"
        ' Only the OS name string is checked, so any other Windows edition gets the error message.
        If My.Computer.Info.OSFullName.Contains("Microsoft Windows 10") Or My.Computer.Info.OSFullName.Contains("Microsoft Windows 11") Then
            canGetUpdates = True
        Else
            MessageBox.Show("You are running a version of Windows that is no longer supported. You will not be allowed to get any software updates beyond August 2nd 2022. To get future updates please upgrade to a supported version of Windows", "Windows Version Not Supported.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            canGetUpdates = False
        End If

        Me.WebBrowser.Url = New Uri(My.Settings.UpdateServer & "/apc/ead/rlsDocs/ead_updates.htm")

        _releaseUpdates = My.Settings.UpdateServer & "/apc/ead/rlsDocs/ead_updates.htm"
        _betaUpdates = My.Settings.UpdateServer & "/apc/ead/rlsDocs/ead_updates_beta.htm"

        Try
            ' Ends the first running instance of the main program, presumably so the files it
            ' holds in the application folder can be deleted and replaced later. If none is
            ' running, x(0) throws, and the empty Catch ignores it.
            Dim x = Process.GetProcessesByName("BelmeNia")
            x(0).Kill()


        Catch ex As Exception
        End Try
        ImportMySettings()
        getVersionInfo()

        ' Any argument turns on automatic mode. Only "_release" starts a download here; "_alpha",
        ' "_beta" and other values match cases that do nothing.
        If My.Application.CommandLineArgs.Count <> 0 Then
            _autoUpdate = True
            Dim updateType As String = My.Application.CommandLineArgs(0)
            Select Case updateType
                Case "_alpha"
                Case "_beta"
                Case "_release"
                    _mode = 42
                    Me.ButtonUpdate.Text = "&Update (Release)"
                    WebBrowser.Url = New Uri(_releaseUpdates)
                    LabelStatus.Text = "Checking for updates..."
                    Application.DoEvents()
                    _currentFile = 0
                    _maxFiles = 0
                    Me.ButtonUpdate.Enabled = False
                    getUpdatesHTTP()
                    ' DownloadFile only starts an asynchronous download. Finishing the set,
                    ' running the scripts and ending the process happen later, in
                    ' DownloadComplete.
                    DownloadFile(_currentFile)
                    copySettingsFile()
                    If _autoUpdate = False Then
                        MessageBox.Show("Updates successfully downloaded", "Updates Successful", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End
                    End If

                Case Else


            End Select

        End If
    End Sub

    Private Sub ButtonUpdate_Click(sender As Object, e As EventArgs) Handles ButtonUpdate.Click
        LabelStatus.Text = "Checking for updates..."
        Application.DoEvents()
        ' Both counters are reset before getUpdatesHTTP rebuilds the file list, because it adds
        ' one to _maxFiles for each file it reads.
        _currentFile = 0
        _maxFiles = 0
        Me.ButtonUpdate.Enabled = False
        getUpdatesHTTP()
        DownloadFile(_currentFile)
        ' This runs as soon as the first download has been started, not after the downloads have
        ' completed.
        copySettingsFile()
    End Sub

    Private Sub ButtonImportSQL_Click(sender As Object, e As EventArgs) Handles ButtonImportSQL.Click
        ImportSQLUpdates()

    End Sub

    ''' <summary>
    ''' Fetches Data.mdb from the release folder into Temp, renames the current application data.mdb
    ''' to "bad Data.mdb", and moves the new file into its place. Any failure along the way, such as
    ''' a missing current data.mdb, is shown in a message box and leaves the form open.
    ''' </summary>
    Private Sub DownloadDatabase()
        Dim client As New WebClient
        Try
            GetUpdateServer()
            ' GetUpdateServer sets _host to Nothing when its query fails, so a failed lookup stops
            ' here before anything is downloaded.
            If String.IsNullOrEmpty(_host) Then Exit Sub
            LabelStatus.Text = "Getting database file..."
            My.Application.DoEvents()

            client.Credentials = New NetworkCredential(_username, _password)
            Dim sURL As String
            ' _host is joined with no separator added, so the stored server value must end with
            ' "/" for this URL to be well formed.
            sURL = String.Format("{0}EAD/_release/{1}", _host, "Data.mdb")
            Dim updateFile As New Uri(sURL)

            client.DownloadFile(updateFile, String.Format("{0}\data.mdb", My.Computer.FileSystem.SpecialDirectories.Temp))
            LabelStatus.Text = "Done..."
            My.Application.DoEvents()
            ' File.Move will not overwrite, so an older "bad Data.mdb" is deleted before the
            ' current file is renamed to that name.
            If Not File.Exists(String.Format("{0}\{1}", My.Application.Info.DirectoryPath, "bad Data.mdb")) Then
                File.Move(String.Format("{0}\{1}", My.Application.Info.DirectoryPath, "data.mdb"), String.Format("{0}\{1}", My.Application.Info.DirectoryPath, "bad Data.mdb"))
            Else
                File.Delete(String.Format("{0}\{1}", My.Application.Info.DirectoryPath, "bad Data.mdb"))
                File.Move(String.Format("{0}\{1}", My.Application.Info.DirectoryPath, "data.mdb"), String.Format("{0}\{1}", My.Application.Info.DirectoryPath, "bad Data.mdb"))
            End If
            File.Move(String.Format("{0}\{1}", My.Computer.FileSystem.SpecialDirectories.Temp, "data.mdb"), String.Format("{0}\{1}", My.Application.Info.DirectoryPath, "data.mdb"))
            If _autoUpdate = False Then MessageBox.Show("Update Complete", "Update Databse File", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            client.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Starts the asynchronous download of update_master row i into Temp. DownloadComplete then
    ''' moves the file into the application folder and calls this method again with the next index.
    ''' When i is at or past _maxFiles, for example when getUpdatesHTTP found no newer build and
    ''' _maxFiles is 0, the method only re-enables the button.
    ''' </summary>
    Private Sub DownloadFile(i As Integer)
        ' With no file listed there is nothing to download, and the user may try again.
        If i >= _maxFiles Then
            Me.ButtonUpdate.Enabled = True
            Exit Sub
        End If
        Dim client As New WebClient
        ' The handlers are attached to each new WebClient, and DownloadComplete detaches them and
        ' disposes the client.
        AddHandler client.DownloadProgressChanged, AddressOf DownloadProgressChanged
        AddHandler client.DownloadFileCompleted, AddressOf DownloadComplete
        Try

            Dim row As DataRow = DataSet.Tables("update_master").Rows(i)
            _filename = row("um_filename")
            _filesize = row("um_filesize")
            Dim tempPath As String = String.Format("{0}\{1}", My.Computer.FileSystem.SpecialDirectories.Temp, _filename)
            Dim appPath As String = String.Format("{0}\{1}", My.Application.Info.DirectoryPath, _filename)
            ' Rejects server-supplied names that would resolve outside Temp or the application
            ' folder. For example, "..\x.dll" resolves to the parent folder and fails the check.
            If Not IsInsideFolder(My.Computer.FileSystem.SpecialDirectories.Temp, tempPath) OrElse Not IsInsideFolder(My.Application.Info.DirectoryPath, appPath) Then
                Me.ProgressBar.Value = 0
                Me.LabelStatus.Text = "Could not download files..."
                Me.ButtonUpdate.Enabled = True
                client.Dispose()
                Exit Sub
            End If
            client.Credentials = New NetworkCredential(_username, _password)
            Dim fileList As String = String.Format("{0}EAD/", _host)
            Dim sURL As New Uri(fileList)
            ' The channel only chooses the server subfolder; the file name and the destination
            ' paths do not change.
            Select Case _mode
                Case 0
                    sURL = New Uri(String.Format("{0}/_alpha/{1}", fileList, _filename))
                Case 1
                    sURL = New Uri(String.Format("{0}/_beta/{1}", fileList, _filename))
                Case 2
                    sURL = New Uri(String.Format("{0}/_oldOS/{1}", fileList, _filename))
                Case 42
                    sURL = New Uri(String.Format("{0}/_release/{1}", fileList, _filename))
                Case -1
                    sURL = New Uri(String.Format("{0}/_prv/{1}", fileList, _filename))
                Case Else
                    sURL = New Uri(String.Format("{0}/_release/{1}", fileList, _filename))
            End Select

            ' This returns at once; the next step of the chain runs in DownloadComplete.
            client.DownloadFileAsync(sURL, tempPath)

        Catch ex As Exception
            MsgBox(ex.ToString)
            client.Dispose()
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when fullPath resolves to something strictly inside baseDir. With base
    ''' "C:\Temp", "C:\Temp\a.dll" passes, while "C:\Temp\" itself and "C:\Temp2\a.dll" fail.
    ''' </summary>
    Private Function IsInsideFolder(baseDir As String, fullPath As String) As Boolean
        ' Adding exactly one trailing separator keeps a sibling folder whose name begins the same,
        ' such as "C:\Temp2", from matching "C:\Temp".
        Dim basePath As String = Path.GetFullPath(baseDir).TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar) & Path.DirectorySeparatorChar
        Dim target As String = Path.GetFullPath(fullPath)
        ' The length test rejects the base folder itself, for example an empty file name that
        ' resolves to "C:\Temp\". The comparison ignores case, as Windows paths do.
        Return target.Length > basePath.Length AndAlso target.StartsWith(basePath, StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' Runs when one download ends. It disposes the client, checks the result, replaces the
    ''' installed copy of the file, and then either starts the next file or, after the last one,
    ''' applies the SQL scripts.
    ''' </summary>
    Private Sub DownloadComplete(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
        Dim wc As WebClient = DirectCast(sender, WebClient)
        RemoveHandler wc.DownloadProgressChanged, AddressOf DownloadProgressChanged
        RemoveHandler wc.DownloadFileCompleted, AddressOf DownloadComplete
        wc.Dispose()
        Try
            Me.ProgressBar.Value = 0
            Me.LabelStatus.Text = String.Format("Updating {0}...", _filename)
            Application.DoEvents()
            ' The index moves on before the result is checked. A failed file therefore still
            ' counts as consumed, but the chain stops at the Exit Sub below.
            _currentFile += 1
            Dim DL As String = String.Format("{0}\{1}", My.Computer.FileSystem.SpecialDirectories.Temp, _filename)
            Dim UD As String = String.Format("{0}\{1}", My.Application.Info.DirectoryPath, _filename)
            Dim fi As New FileInfo(DL)
            ' OrElse checks the error and cancel flags before the file length is read. If the Temp
            ' file does not exist, reading Length throws and the Catch below reports it.
            If e.Error IsNot Nothing OrElse e.Cancelled OrElse fi.Length <= 0 Then
                Me.ProgressBar.Value = 0
                Me.LabelStatus.Text = "Could not download files..."
                Me.ButtonUpdate.Enabled = True
                Exit Sub
            End If
            ' File.Move cannot overwrite, so the installed copy is deleted first.
            If File.Exists(UD) Then
                File.Delete(UD)
            End If
            If File.Exists(DL) Then
                File.Move(DL, UD)
            End If
            ' For example, with _maxFiles 3, finishing file index 1 sets _currentFile to 2, so
            ' index 2 is started; finishing index 2 makes it 3, and the scripts run.
            If _currentFile <= _maxFiles - 1 Then
                DownloadFile(_currentFile)
            Else
                ParseSQLUpdates()
                Me.ProgressBar.Value = 0
                Me.LabelStatus.Text = "Download Complete"
                Me.ButtonUpdate.Enabled = True
                ' In automatic mode the whole process ends here after the last file.
                If _autoUpdate = True Then End
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' Runs on every exit path, including the failure Exit Sub above, so the label always
            ' shows the version of the main program read from disk.
            getVersionInfo()
        End Try
    End Sub

    Private Sub DownloadProgressChanged(sender As Object, e As System.Net.DownloadProgressChangedEventArgs)
        Try
            Try
                ' Gives a percentage of the expected size. For example, 512,000 of 2,048,000 bytes
                ' gives 25. A size of 0 overflows CInt, and more bytes than expected exceed the
                ' bar's range; the inner Try ignores both.
                Me.ProgressBar.Value = CInt(((e.BytesReceived) / (_filesize)) * 100)
            Catch ex As Exception
            End Try
            LabelStatus.Text = String.Format("Updating {0}... {1} of {2} bytes.", _filename, FormatNumber(e.BytesReceived, 0), FormatNumber(_filesize, 0))
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Reads host, user name and decrypted password from the first row of update_server2. On any
    ''' failure, including an empty table, it shows the error and sets _host to Nothing.
    ''' </summary>
    Private Sub GetUpdateServer()
        Dim conn As New OleDb.OleDbConnection(c2)
        Dim cmd As New OleDbCommand()
        Try
            cmd = New OleDbCommand
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = String.Format("SELECT us_server, us_username, decrypt_char(us_password,'{0}') as us_password FROM update_server2", decryptHash)
            Dim dr As OleDbDataReader
            dr = cmd.ExecuteReader()
            dr.Read()
            _host = dr("us_server")
            _username = dr("us_username")
            _password = dr("us_password")
            dr.Close()
            conn.Close()
        Catch ex As Exception
            MessageBox.Show(ex.ToString, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            _host = Nothing
            LabelStatus.Text = "Ready"
        Finally
            cmd.Dispose()
            conn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Asks the update server for the current build. When that build is newer than the installed
    ''' one, it fills update_master with the file list and counts _maxFiles. In every case where
    ''' both requests succeed, it then loads the SQL scripts for the current channel and refreshes
    ''' the download credentials.
    ''' </summary>
    Private Sub getUpdatesHTTP()
        Dim data As New OleDb.OleDbConnection(c2)
        Try
            Dim cmd As New OleDb.OleDbCommand
            ' Both tables are cleared first, so a repeated check never appends to the rows of an
            ' earlier one.
            DataSet.Tables("update_master").Rows.Clear()
            DataSet.Tables("update_scripts").Rows.Clear()

            ' Forces TLS 1.2 for the requests that follow.
            System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12
            Dim requestURL As String = My.Settings.UpdateServer & "/edgev81/prod/pub/apc.php?package=ead&type=version"

            Dim request As WebRequest = WebRequest.Create(requestURL)
            Dim response As WebResponse = Nothing
            Dim cv As New CheckVersion()
            Try
                response = request.GetResponse()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "An error has occurred", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

            Dim httpResponse As HttpWebResponse = response

            If (httpResponse.StatusCode = HttpStatusCode.OK) Then
                Dim dataStream As Stream = response.GetResponseStream()
                Dim reader As StreamReader = New StreamReader(dataStream)
                Dim responseFromServer As String = reader.ReadToEnd()
                cv = JSON.Deserialize(Of CheckVersion)(responseFromServer)
                reader.Close()
                Dim served As Version = Nothing
                ' Compares as a Version when the build string parses, and otherwise as a plain
                ' string. For example, served "5.2.1" against installed 5.2 counts as newer,
                ' because the installed value has no build part; "5.10" beats "5.9" as a Version.
                If If(Version.TryParse(cv.build, served), served > New Version(My.Application.Info.Version.Major, My.Application.Info.Version.Minor), cv.build > String.Format("{0}.{1}", My.Application.Info.Version.Major, My.Application.Info.Version.Minor)) Then
                    ' Automatic runs ask for the "eadi" package list, and interactive runs ask for
                    ' "ead".
                    If _autoUpdate Then
                        requestURL = My.Settings.UpdateServer & "/edgev81/prod/pub/apc.php?package=eadi&type=files"
                    Else
                        requestURL = My.Settings.UpdateServer & "/edgev81/prod/pub/apc.php?package=ead&type=files"
                    End If

                    request = WebRequest.Create(requestURL)
                    Try
                        response = request.GetResponse()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "An error has occurred", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    httpResponse = response

                    If (httpResponse.StatusCode = HttpStatusCode.OK) Then
                        dataStream = response.GetResponseStream()
                        reader = New StreamReader(dataStream)
                        responseFromServer = reader.ReadToEnd()
                        Dim fl As New GetFileList
                        fl = JSON.Deserialize(Of GetFileList)(responseFromServer)
                        reader.Close()
                        Dim r As New Files
                        Dim filename As String
                        Dim filesize As Integer
                        ' Each listed file becomes one update_master row in server order, and that
                        ' order is the order DownloadFile fetches them in.
                        For Each r In fl.files
                            filename = r.filename
                            filesize = r.filesize
                            Dim row As DataRow = DataSet.Tables("update_master").NewRow()
                            row("um_package") = cv.package
                            row("um_uid") = r.uid
                            row("um_filename") = r.filename
                            row("um_filesize") = r.filesize
                            DataSet.Tables("update_master").Rows.Add(row)
                            _maxFiles += 1
                        Next r
                    End If
                End If

            Else
                Exit Sub
            End If

            ' Sets which script packages apply: each channel also takes those of every more stable
            ' channel. For example, alpha takes EAD_A, EAD_B, EAD_R and EAD.
            Dim vers As String = "'EAD_R', 'EAD'"
            Select Case _mode
                Case 0
                    vers = "'EAD_A', 'EAD_B', 'EAD_R', 'EAD'"
                Case 1
                    vers = "'EAD_B', 'EAD_R', 'EAD'"
                Case 42
                    vers = "'EAD_R', 'EAD'"
                Case -1
                    vers = "'EAD_R', 'EAD'"
                Case Else
                    vers = "'EAD_R', 'EAD'"
            End Select

            cmd = New OleDb.OleDbCommand
            data.ConnectionString = c2
            cmd.Connection = data
            If data.State <> ConnectionState.Open Then
                data.Open()
            End If

            ' Ordering by us_uid makes ParseSQLUpdates run the scripts in ascending order, so the
            ' last uid it records is the highest.
            cmd.CommandText = "SELECT us_package, us_uid, us_sql FROM update_scripts WHERE us_package IN (" & vers & ") order by us_uid "
            cmd.Prepare()
            Dim dr As OleDbDataReader
            dr = cmd.ExecuteReader
            Do While dr.Read()
                Dim row As DataRow = DataSet.Tables("update_scripts").NewRow()
                row("us_package") = dr("us_package")
                row("us_uid") = dr("us_uid")
                row("us_sql") = dr("us_sql")
                DataSet.Tables("update_scripts").Rows.Add(row)
            Loop
            dr.Close()

            ' Repeats the GetUpdateServer query on this open connection, so DownloadFile has
            ' current credentials.
            cmd = New OleDb.OleDbCommand
            cmd.Connection = data
            cmd.CommandText = String.Format("SELECT us_server, us_username, decrypt_char(us_password,'{0}') as us_password FROM update_server2", decryptHash)
            dr = cmd.ExecuteReader()
            dr.Read()
            _host = dr("us_server")
            _username = dr("us_username")
            _password = dr("us_password")
            dr.Close()
            data.Close()
            Dim v() As String = cv.build.ToString.Split("."c)
            ProgressBar.Value = 0
            LabelStatus.Text = "Ready"
        Catch ex As System.UnauthorizedAccessException
        Catch ex As Exception
            MessageBox.Show(ex.ToString, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)

        Finally
            data.Dispose()
        End Try
    End Sub

    Private Sub getVersionInfo()
        ' Reads the file version of the main executable in the application folder, not the version
        ' of this program.
        Dim myVers As FileVersionInfo = FileVersionInfo.GetVersionInfo(String.Format("{0}/BelmeNia.exe", My.Application.Info.DirectoryPath))
        Dim version As String = myVers.FileVersion
        LabelIV.Text = "Installed Version " & version
    End Sub

    ''' <summary>
    ''' Runs a user-chosen text file against the local data.mdb, one statement per line. A line that
    ''' fails, including an empty one, shows its error and the remaining lines still run.
    ''' </summary>
    Private Sub ImportSQLUpdates()
        Dim cn As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand()
        Try
            Dim result = OpenFileDialog.ShowDialog()
            If result = Windows.Forms.DialogResult.OK Then
                cn.ConnectionString = String.Format("Provider=Microsoft.Jet.OLEDB.4.0;Data Source={0}\data.mdb;Persist Security Info=True;Jet OLEDB:Database Password=<password>", My.Application.Info.DirectoryPath)
                cn.Open()
                Using sr As StreamReader = New StreamReader(OpenFileDialog.FileName)
                While sr.EndOfStream = False
                    Dim StatementLine = sr.ReadLine
                    cmd = New OleDb.OleDbCommand
                    cmd.Connection = cn
                    cmd.CommandText = Trim(StatementLine)
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        MsgBox(ex.ToString)
                    End Try
                End While
                End Using



            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cmd.Dispose()
            cn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Runs each loaded script against data.mdb in us_uid order and ignores statements that fail.
    ''' The last row's uid is saved as the EADdBaseVersion setting, so rows with uids 101, 102 and
    ''' 105 save 105 even if 102 failed.
    ''' </summary>
    Private Sub ParseSQLUpdates()
        ' A nonzero row count converts to True, so with no scripts nothing is opened and no
        ' setting changes.
        If DataSet.Tables("update_scripts").Rows.Count Then
            LabelStatus.Text = String.Format("Processing {0} database update(s)...", DataSet.Tables("update_scripts").Rows.Count)
            Me.Refresh()
            Thread.Sleep(500)
            Dim cn As New OleDb.OleDbConnection
            Dim cmd As New OleDb.OleDbCommand
            Try
                If DataSet.Tables("update_scripts").Rows.Count Then
                    cn.ConnectionString = String.Format("Provider=Microsoft.Jet.OLEDB.4.0;Data Source={0}\data.mdb;Persist Security Info=True;Jet OLEDB:Database Password=<password>", My.Application.Info.DirectoryPath)
                    cn.Open()
                    For Each row As DataRow In DataSet.Tables("update_scripts").Rows
                        cmd = New OleDbCommand
                        cmd.Connection = cn
                        cmd.CommandText = Trim(row("us_sql"))
                        Try
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception
                        End Try
                        _databaseVersion = row("us_uid")
                    Next row
                    cn.Close()
                    My.Settings.EADdBaseVersion = _databaseVersion
                    My.Settings.Save()
                End If
            Catch ex As Exception
                MsgBox(ex.ToString)
            Finally
                cmd.Dispose()
                cn.Dispose()

            End Try
        End If

    End Sub

    ''' <summary>
    ''' Restores settings written by ExportMySettings from updateSettings.xml in the current working
    ''' directory. Each element is named after a setting and carries Type and Value attributes.
    ''' </summary>
    Public Sub ImportMySettings()
        Try
            Dim xmlPath As String = "updateSettings.xml"
            If xmlPath <> Nothing And File.Exists(xmlPath) = True Then
                Dim SettingsXml As New Xml.XmlTextReader(xmlPath)
                With SettingsXml
                    Dim sName, sType As String
                    Dim sValue As Object
                    Do While .Read
                        If .NodeType = Xml.XmlNodeType.Element Then
                            sName = .Name
                            If sName <> "Settings" Then
                                sType = Nothing
                                sValue = Nothing
                                ' Both attributes are reset for each element, so a missing
                                ' attribute leaves Nothing rather than the previous element's
                                ' value.
                                While .MoveToNextAttribute
                                    If .Name = "Type" Then sType = .Value
                                    If .Name = "Value" Then sValue = .Value
                                End While
                                Select Case sType
                                    Case "System.String"
                                        ' Values stored as "True" or "False" become Booleans even
                                        ' when the setting's type is String.
                                        If sValue = "True" Or sValue = "False" Then
                                            sValue = CBool(sValue)
                                        Else
                                            sValue = CStr(sValue)
                                        End If
                                        Try
                                            sValue = CObj(sValue)
                                        Catch ex As Exception
                                        End Try
                                    Case "System.Boolean"
                                        Try
                                            sValue = CType(sValue, Boolean)
                                        Catch ex As Exception
                                        End Try
                                    Case "System.Int32"
                                        Try
                                            sValue = CType(sValue, Int32)
                                        Catch ex As Exception
                                        End Try
                                    Case "System.Double"
                                        Try
                                            sValue = CType(sValue, Double)
                                        Catch ex As Exception
                                        End Try
                                End Select
                                ' These two settings are never overwritten from the file.
                                Select Case sName
                                    Case "ShowDscRates"
                                        Continue Do
                                    Case "NoChargeCOD"
                                        Continue Do
                                End Select
                                Try
                                    ' An element whose name is not a known setting, or whose value
                                    ' is rejected, is ignored.
                                    My.Settings.Item(sName) = sValue
                                Catch ex As Exception
                                End Try
                            End If
                        End If
                    Loop
                    .Close()
                End With
                My.Settings.Save()
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Writes a Settings element with one child per setting, each carrying its type name and
    ''' current value. Only dataConnectionString is left out.
    ''' </summary>
    Public Sub ExportMySettings()
        Dim Save As New SaveFileDialog
        Dim xmlPath As String = "updateSettings.xml"
        Try

            If xmlPath <> Nothing Then
                Dim SettingsXml As New Xml.XmlTextWriter(xmlPath, Nothing)
                With SettingsXml
                    .WriteStartDocument()
                    .WriteComment("BelmeNia Settings Export")
                    ' The export time is recorded only as a comment, and ImportMySettings never
                    ' reads it back.
                    .WriteComment(DateTime.Now)
                    .WriteStartElement("Settings")
                    For Each Setting As System.Configuration.SettingsProperty In My.Settings.Properties
                        If Setting.Name <> "dataConnectionString" Then
                            .WriteStartElement(Setting.Name)
                            .WriteAttributeString("Type", Setting.PropertyType.ToString)
                            .WriteAttributeString("Value", My.Settings(Setting.Name))
                            .WriteEndElement()
                        End If
                    Next
                    .WriteEndElement()
                    .WriteEndDocument()
                    .Close()
                End With
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            Save.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Copies settings.xml in the working directory to settings.xml.copy. The old copy is deleted
    ''' first because File.Copy with two arguments will not overwrite, and failures at either step
    ''' are ignored.
    ''' </summary>
    Private Sub copySettingsFile()
        Try
            If File.Exists("settings.xml") Then
                If File.Exists("settings.xml.copy") Then
                    Try
                        File.Delete("settings.xml.copy")
                    Catch ex As Exception
                    End Try
                End If
                Try
                    File.Copy("settings.xml", "settings.xml.copy")
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception

        End Try

    End Sub

End Class
