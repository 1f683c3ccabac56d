Imports System.Reflection
Imports System.Reflection.Emit

''' <summary>
''' The updater's jobs against the update stand-ins: the web service (stubs/Http, started here on a
''' free port over a folder of this run's own), vsftpd (stubs/Ftp, started when it doesn't answer;
''' this run serves from a folder of its own under /srv/ftp) and the iSeries and data.mdb files
''' beside the programs, which each test puts back as it found them.
''' </summary>
Public Class UpdaterTests
    Implements IDisposable

    ''' <summary>
    ''' Every program file the tests read, snapshot or restore is resolved against this folder, so
    ''' the updater is expected to work on the same folder.
    ''' </summary>
    Private Shared ReadOnly AppDir As String = AppDomain.CurrentDomain.BaseDirectory
    ''' <summary>
    ''' The process id keeps folders from runs at the same time apart; process 4321, for example,
    ''' gives "updater-tests-4321".
    ''' </summary>
    Private Shared ReadOnly RunName As String = "updater-tests-" & Process.GetCurrentProcess.Id
    ''' <summary>
    ''' The FTP folder is nested under /srv/ftp/RunName, and the domain-unload handler deletes that
    ''' whole RunName subtree rather than only this leaf.
    ''' </summary>
    Private Shared ReadOnly FtpFolder As String = Path.Combine("/srv/ftp", RunName, "apcupdate", "EAD")
    Private Shared ReadOnly HttpFolder As String = Path.Combine(Path.GetTempPath, RunName)
    ''' <summary>
    ''' Port 2121 is the same port the shared constructor probes before it runs the FTP start
    ''' script.
    ''' </summary>
    Private Shared ReadOnly FtpUrl As String = "ftp://127.0.0.1:2121/" & RunName
    ''' <summary>
    ''' HttpUrl and HttpServer are set once by the shared constructor and then shared by every test
    ''' instance.
    ''' </summary>
    Private Shared HttpUrl As String
    Private Shared HttpServer As Process
    ''' <summary>
    ''' Kept maps each full path to its bytes at test start, or to Nothing when the file was absent,
    ''' so Dispose knows whether to restore it or leave it deleted.
    ''' </summary>
    Private ReadOnly Kept As New Dictionary(Of String, Byte())
    ''' <summary>
    ''' These library files are tracked like the others because the FTP update test deletes them
    ''' from AppDir and expects the server's copies to appear.
    ''' </summary>
    Private Shared ReadOnly LCFiles As String() = {"LCPSample.exe", "LCLCP32.dll", "LCLib32.dll", "LCLP0232.dll"}

    Shared Sub New()
        ' The BelmeNia assembly is loaded by name once, before any test defines dynamic assemblies
        ' with the same name in Build.
        Assembly.Load("BelmeNia")
        ' The start script runs only when nothing accepts connections on 2121, and WaitForExit
        ' holds the tests back until the script has finished.
        If Not Answers(2121) Then Process.Start("bash", Path.Combine(AppDir, "..", "..", "stubs", "Ftp", "start")).WaitForExit()
        ' A listener bound to port 0 gets an unused port from the system; the port is read, the
        ' listener released, and the number handed to the HTTP server.
        Dim free As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        free.Start()
        Dim port = CType(free.LocalEndpoint, Net.IPEndPoint).Port
        free.Stop()
        HttpUrl = "http://127.0.0.1:" & port
        Directory.CreateDirectory(HttpFolder)
        ' Http.exe runs under mono with the port and HttpFolder as its arguments; both paths are
        ' quoted so spaces in them survive.
        HttpServer = Process.Start(New ProcessStartInfo("mono", String.Format("""{0}"" {1} ""{2}""", Path.Combine(AppDir, "..", "..", "stubs", "Http", "bin", "Http.exe"), port, HttpFolder)) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Reading the redirected output asynchronously keeps the child's output pipe drained.
        HttpServer.BeginOutputReadLine()
        ' The port is polled every 100 ms for up to 20 seconds; if it never answers, construction
        ' still goes on and the tests that need HTTP fail later.
        Dim until = Date.Now.AddSeconds(20)
        Do Until Answers(port) OrElse Date.Now > until
            Threading.Thread.Sleep(100)
        Loop
        ' Server and folders live for the whole domain, so they are torn down only on unload;
        ' per-test cleanup merely empties the folders.
        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub()
                                                            HttpServer.Kill()
                                                            Directory.Delete(HttpFolder, True)
                                                            Directory.Delete(Path.Combine("/srv/ftp", RunName), True)
                                                        End Sub
    End Sub

    Public Sub New()
        ' The constructor runs before each test, so every test snapshots these files afresh.
        For Each name In {"BelmeNia.exe", "data.mdb", "bad Data.mdb", "updates.example.db", "build.txt", "updateSettings.xml"}.Concat(LCFiles)
            Dim file = Path.Combine(AppDir, name)
            Kept(file) = If(IO.File.Exists(file), IO.File.ReadAllBytes(file), Nothing)
        Next
        ' Removing the database, its saved bad copy, the settings file and updates.example.db
        ' gives each test a start without them; Dispose puts back whatever existed.
        For Each name In {"data.mdb", "bad Data.mdb", "updateSettings.xml", "updates.example.db"}
            File.Delete(Path.Combine(AppDir, name))
        Next
        ' Recreating both folders empty stops builds or files served by an earlier test from being
        ' picked up.
        For Each folder In {FtpFolder, HttpFolder}
            If Directory.Exists(folder) Then Directory.Delete(folder, True)
            Directory.CreateDirectory(folder)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The open forms are copied to a list first, because disposing a form takes it out of
        ' Application.OpenForms while that collection is being walked.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            f.Dispose()
        Next
        ' Each tracked file is deleted and rewritten only if it existed at start, so a file a test
        ' created where none had been ends up absent.
        For Each entry In Kept
            File.Delete(entry.Key)
            If entry.Value IsNot Nothing Then File.WriteAllBytes(entry.Key, entry.Value)
        Next
    End Sub

    <Fact>
    Public Sub WindowShowsTheVersionOfBelmeNiaBesideIt()
        ' The expected text comes from the version resource of BelmeNia.exe in AppDir, the file
        ' the label reports on.
        Dim expected = Diagnostics.FileVersionInfo.GetVersionInfo(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "BelmeNia.exe")).FileVersion
        UI.AnswerMessages()
        Using f As New Global.Update.FormUpdate2
            f.Show()
            UI.Pump()
            Assert.Equal("BelmeNia Updates", f.Text)
            Assert.Equal("Installed Version " & expected, f.Controls.Find("LabelIV", True)(0).Text)
        End Using
    End Sub

    <Fact>
    Public Sub UpdateInstallsANewerBuildRunsTheScriptsAndRecordsTheVersion()
        Dim served = Build("1.1.0.0", Path.Combine(HttpFolder, "EAD", "_release"))
        Dim f = OpenUpdater()
        ' Two statements are stored for EAD_R with uids 1 and 2, and after the update the
        ' base-version setting is expected to read 2, up from the 0 OpenUpdater sets.
        Scripts("EAD_R")
        Click(f, "ButtonUpdate")
        WaitFor(Function() f.Controls.Find("LabelStatus", True)(0).Text = "Download Complete")
        Assert.Equal(served, File.ReadAllBytes(Path.Combine(AppDir, "BelmeNia.exe")))
        Assert.Equal(1L, Probe("EAD_R"))
        Assert.Equal(2, Global.Update.My.Settings.EADdBaseVersion)
        Assert.Equal("Installed Version 1.1.0.0", f.Controls.Find("LabelIV", True)(0).Text)
    End Sub

    <Fact>
    Public Sub UpdateWithNothingNewerLeavesTheProgramAndDataAlone()
        Dim installed = File.ReadAllBytes(Path.Combine(AppDir, "BelmeNia.exe"))
        Build("1.0.0.0", Path.Combine(HttpFolder, "EAD", "_release"))
        Dim f = OpenUpdater()
        Scripts("EAD_R")
        Probe("EAD_R")
        Dim data = File.ReadAllBytes(Path.Combine(AppDir, "data.mdb"))
        Click(f, "ButtonUpdate")
        ' With no status text to wait on when nothing is newer, the test waits a fixed 1.5 seconds
        ' instead.
        UI.Pump(1500)
        Assert.Equal(installed, File.ReadAllBytes(Path.Combine(AppDir, "BelmeNia.exe")))
        Assert.Equal(data, File.ReadAllBytes(Path.Combine(AppDir, "data.mdb")))
        ' The setting still holds the 0 OpenUpdater wrote, so no script is expected to have run.
        Assert.Equal(0, Global.Update.My.Settings.EADdBaseVersion)
    End Sub

    <Fact>
    Public Sub UpdateWithNothingNewerSaysNothingAndLetsTheUserTryAgain()
        Build("1.0.0.0", Path.Combine(HttpFolder, "EAD", "_release"))
        Dim f = OpenUpdater()
        UI.AnswerMessages()
        Click(f, "ButtonUpdate")
        UI.Pump(1500)
        Assert.Empty(UI.Messages)
        Assert.True(f.Controls.Find("ButtonUpdate", True)(0).Enabled)
    End Sub

    <Fact>
    Public Sub UpdateWhoseVersionRequestFailsSaysSoOnceAndLetsTheUserTryAgain()
        Dim f = OpenUpdater()
        ' Port 1 on loopback normally refuses connections, so the version request fails; this is
        ' set after OpenUpdater, which would otherwise overwrite it.
        Global.Update.My.Settings.UpdateServer = "http://127.0.0.1:1"
        UI.AnswerMessages()
        Click(f, "ButtonUpdate")
        UI.Pump(1500)
        ' Exactly one message shows the failure is reported once, not per attempt or per file.
        Assert.Equal(1, UI.Messages.Count)
        Assert.StartsWith("An error has occurred: ", UI.Messages(0))
        Assert.True(f.Controls.Find("ButtonUpdate", True)(0).Enabled)
    End Sub

    <Fact>
    Public Sub UpdateCutOffMidFileLeavesTheProgramAlone()
        Dim installed = File.ReadAllBytes(Path.Combine(AppDir, "BelmeNia.exe"))
        Dim served = Build("1.1.0.0", Path.Combine(HttpFolder, "EAD", "_release"))
        Dim f = OpenUpdater()
        ' The file host starts the build as one chunk, sends half of it and drops the line.
        Dim host As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        host.Start()
        Threading.Tasks.Task.Run(Sub()
                                     Using c = host.AcceptTcpClient(), s = c.GetStream()
                                         Dim request As New Text.StringBuilder
                                         ' The request is read a byte at a time up to the blank
                                         ' line ending its headers; its content is ignored.
                                         Do Until request.ToString.EndsWith(vbCrLf & vbCrLf)
                                             request.Append(ChrW(s.ReadByte()))
                                         Loop
                                         ' The header promises one chunk of the full length in
                                         ' hex, for example "BB8" for a 3000-byte build.
                                         Dim head = Text.Encoding.ASCII.GetBytes(String.Format("HTTP/1.1 200 OK{0}Transfer-Encoding: chunked{0}{0}{1:X}{0}", vbCrLf, served.Length))
                                         s.Write(head, 0, head.Length)
                                         ' Integer division sends the first half; leaving the
                                         ' Using block then closes the connection mid-chunk.
                                         s.Write(served, 0, served.Length \ 2)
                                     End Using
                                 End Sub)
        ' Only us_server moves to this listener; UpdateServer still names the HTTP server, where
        ' the version check finds 1.1.0.0.
        Db.Execute(Db.ISeries("updates.example"), "UPDATE update_server2 SET us_server = ?", "http://127.0.0.1:" & CType(host.LocalEndpoint, Net.IPEndPoint).Port & "/")
        Click(f, "ButtonUpdate")
        WaitFor(Function() f.Controls.Find("LabelStatus", True)(0).Text = "Could not download files...")
        ' The listener is stopped only after the status shows the failed download, so the
        ' truncated response has been consumed.
        host.Stop()
        Assert.Equal(installed, File.ReadAllBytes(Path.Combine(AppDir, "BelmeNia.exe")))
    End Sub

    <Fact>
    Public Sub BetaKeyInstallsTheBetaBuildAndItsScripts()
        Build("1.1.0.0", Path.Combine(HttpFolder, "EAD", "_release"))
        Dim beta = Build("1.2.0.0", Path.Combine(HttpFolder, "EAD", "_beta"))
        Dim f = OpenUpdater()
        Scripts("EAD_B")
        ' Ctrl+F3 switches the window to the beta channel, which the button caption confirms
        ' before the click.
        Press(f, Keys.Control Or Keys.F3)
        Assert.Equal("&Update (Beta)", f.Controls.Find("ButtonUpdate", True)(0).Text)
        Click(f, "ButtonUpdate")
        WaitFor(Function() f.Controls.Find("LabelStatus", True)(0).Text = "Download Complete")
        Assert.Equal(beta, File.ReadAllBytes(Path.Combine(AppDir, "BelmeNia.exe")))
        Assert.Equal(1L, Probe("EAD_B"))
    End Sub

    <Fact>
    Public Sub CtrlDReplacesDataMdbAndKeepsTheBadOne()
        ' The server file is "Data.mdb" while the local file is "data.mdb"; on a case-sensitive
        ' file system these are distinct names.
        Dim served = Serve(Path.Combine(HttpFolder, "EAD", "_release"), "Data.mdb", "the database on the server")
        Dim f = OpenUpdater()
        File.WriteAllText(Path.Combine(AppDir, "data.mdb"), "the local database")
        Press(f, Keys.Control Or Keys.D)
        ' The message must match exactly, including its spelling of "Databse".
        Said("Update Databse File: Update Complete")
        Assert.Equal(served, File.ReadAllBytes(Path.Combine(AppDir, "data.mdb")))
        Assert.Equal("the local database", File.ReadAllText(Path.Combine(AppDir, "bad Data.mdb")))
    End Sub

    <Fact>
    Public Sub CtrlOOpensTheOlderUpdater()
        ' update.data holds three lines, each "0".
        Serve(FtpFolder, "update.data", "0" & vbCrLf & "0" & vbCrLf & "0" & vbCrLf)
        Dim f = OpenUpdater()
        Press(f, Keys.Control Or Keys.O)
        UI.Pump()
        Assert.True(Application.OpenForms.OfType(Of Global.Update.FormMain).Any)
        Said("BelmeNia Updates: BelmeNia is up-to-date.  Please check back for updates at a later time.")
    End Sub

    <Fact>
    Public Sub GetUpdateFetchesTheExtraFilesTheScriptAndTheNewBuildOverFtp()
        ' The build sits in a subfolder named "1", and its byte length is written as the second
        ' line of update.data.
        Dim served = Build("1.0.1.0", Path.Combine(FtpFolder, "1"))
        Serve(FtpFolder, "update.data", "1" & vbCrLf & served.Length & vbCrLf & "1" & vbCrLf)
        Serve(Path.Combine(FtpFolder, "1"), "update.sql", String.Join(vbCrLf, ProbeSql("EAD")) & vbCrLf)
        ' The local copies are deleted so the assertions at the end can only pass if the updater
        ' fetched them; Dispose restores the originals.
        For Each name In LCFiles
            Serve(FtpFolder, name, name & " from the server")
            File.Delete(Path.Combine(AppDir, name))
        Next
        Dim f = OpenOlderUpdater()
        Assert.Equal("7.0.1", f.Controls.Find("LabelCV", True)(0).Text)
        Click(f, "ButtonUpdate")
        ' Messages are compared as exact strings, so "sucessfully" is spelled as the program shows
        ' it.
        WaitFor(Function() UI.Messages.Contains("Update BelmeNia: The update has completed sucessfully."))
        Assert.Equal(served, File.ReadAllBytes(Path.Combine(AppDir, "BelmeNia.exe")))
        Assert.Equal(1L, Probe("EAD"))
        Assert.Equal("Release", File.ReadAllText(Path.Combine(AppDir, "build.txt")).Trim)
        For Each name In LCFiles
            Assert.Equal(name & " from the server", File.ReadAllText(Path.Combine(AppDir, name)))
        Next
    End Sub

    <Fact>
    Public Sub GetDBFileReplacesDataMdbAndKeepsTheBadOne()
        Serve(FtpFolder, "update.data", "1" & vbCrLf & "0" & vbCrLf & "1" & vbCrLf)
        Dim served = Serve(FtpFolder, "Data.mdb", "the database on the server")
        File.WriteAllText(Path.Combine(AppDir, "data.mdb"), "the local database")
        Dim f = OpenOlderUpdater()
        Press(f, Keys.Control Or Keys.D)
        Click(f, "ButtonGetDB")
        Said("Update Databse File: Update Complete")
        Assert.Equal(served, File.ReadAllBytes(Path.Combine(AppDir, "data.mdb")))
        Assert.Equal("the local database", File.ReadAllText(Path.Combine(AppDir, "bad Data.mdb")))
    End Sub

    <Fact>
    Public Sub GetUpdateWhoseDownloadIsNotInTheTempFolderSaysSoAndKeepsTheProgram()
        Dim installed = File.ReadAllBytes(Path.Combine(AppDir, "BelmeNia.exe"))
        Serve(FtpFolder, "update.data", "0" & vbCrLf & "0" & vbCrLf & "0" & vbCrLf)
        Dim f = OpenOlderUpdater()
        UI.AnswerMessages()
        ' The download of the build reports success, but no file of it is in the temp folder.
        File.Delete(Path.Combine(Path.GetTempPath, "BelmeNia.exe"))
        ' The private completion handler is called directly with no error and no cancellation, as
        ' if the download had succeeded.
        f.GetType.GetMethod("DownloadComplete", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f, New ComponentModel.AsyncCompletedEventArgs(Nothing, False, Nothing)})
        UI.Pump()
        ' Single fails unless exactly one message was recorded.
        Assert.StartsWith("Error: System.IO.FileNotFoundException", UI.Messages.Single)
        Assert.Equal(installed, File.ReadAllBytes(Path.Combine(AppDir, "BelmeNia.exe")))
    End Sub

    ''' <summary>Opens the updater's window and points its hosts at this run's stand-ins.</summary>
    Private Function OpenUpdater() As Global.Update.FormUpdate2
        UI.AnswerMessages()
        Dim f As New Global.Update.FormUpdate2
        f.Show()
        UI.Pump()
        ' The window takes any command line as an unattended run; this process's is the test runner's.
        f.GetType.GetField("_autoUpdate", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, False)
        ' These values are written after the window has loaded, so they govern the clicks and key
        ' presses that follow rather than the load itself.
        Global.Update.My.Settings.UpdateServer = HttpUrl
        Global.Update.My.Settings.FtpServer = FtpUrl
        ' Starting from 0 lets tests compare the setting after an update with a known value.
        Global.Update.My.Settings.EADdBaseVersion = 0
        Db.Execute(Db.ISeries("updates.example"), "UPDATE update_server2 SET us_server = ?", HttpUrl & "/")
        Return f
    End Function

    ''' <summary>Opens the older FTP updater on this run's folder of the FTP stand-in.</summary>
    Private Shared Function OpenOlderUpdater() As Global.Update.FormMain
        ' Unlike OpenUpdater, the FTP server is set before the form is created, so the window's
        ' load already reads this run's folder, as the LabelCV check relies on.
        UI.AnswerMessages()
        Global.Update.My.Settings.FtpServer = FtpUrl
        Dim f As New Global.Update.FormMain
        f.Show()
        UI.Pump()
        Return f
    End Function

    ''' <summary>Makes the update scripts of a package on the iSeries the ones that fill update_probe.</summary>
    Private Shared Sub Scripts(package As String)
        ' Scripts of every package are deleted, not only those of the given package, so only the
        ' package passed here has any.
        Db.Execute(Db.ISeries("updates.example"), "DELETE FROM update_scripts")
        Dim uid = 0
        For Each statement In ProbeSql(package)
            ' uids count from 1 in ProbeSql's order: the CREATE is 1 and the INSERT is 2.
            uid += 1
            Db.Execute(Db.ISeries("updates.example"), "INSERT INTO update_scripts (us_package, us_uid, us_sql) VALUES (?, ?, ?)", package, uid, statement)
        Next
    End Sub

    Private Shared Function ProbeSql(package As String) As String()
        ' Running these statements a second time on the same database fails at CREATE, because the
        ' table already exists.
        Return {"CREATE TABLE update_probe (name VARCHAR(20))", String.Format("INSERT INTO update_probe (name) VALUES ('{0}')", package)}
    End Function

    ''' <summary>How many update_probe rows data.mdb holds for a package; 0 when there is no such table.</summary>
    Private Shared Function Probe(package As String) As Long
        ' Any failure, such as a missing table, yields 0, so 0 cannot tell "no table" from "no
        ' rows".
        Try
            Return Db.Scalar(Db.Local, "SELECT COUNT(*) FROM update_probe WHERE name = ?", package)
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>Puts a build of BelmeNia.exe with the given version into a served folder.</summary>
    Private Shared Function Build(version As String, folder As String) As Byte()
        Directory.CreateDirectory(folder)
        Dim name As New AssemblyName("BelmeNia") With {.Version = New Version(version)}
        ' Save access lets the dynamic assembly be written to disk in the given folder.
        Dim ab = AppDomain.CurrentDomain.DefineDynamicAssembly(name, AssemblyBuilderAccess.Save, folder)
        ab.DefineDynamicModule("BelmeNia", "BelmeNia.exe")
        ' Adding a version resource built from the assembly's attributes gives the file a version
        ' that FileVersionInfo can read.
        ab.DefineVersionInfoResource()
        ab.Save("BelmeNia.exe")
        ' The bytes are returned so tests can compare the installed program with the served one
        ' byte for byte.
        Return File.ReadAllBytes(Path.Combine(folder, "BelmeNia.exe"))
    End Function

    ''' <summary>
    ''' The bytes are read back from disk, so comparisons use exactly what WriteAllText wrote, UTF-8
    ''' without a byte-order mark.
    ''' </summary>
    Private Shared Function Serve(folder As String, name As String, text As String) As Byte()
        Directory.CreateDirectory(folder)
        File.WriteAllText(Path.Combine(folder, name), text)
        Return File.ReadAllBytes(Path.Combine(folder, name))
    End Function

    Private Shared Sub Click(f As Form, name As String)
        ' The first control with that name anywhere in the form is taken; a missing name or a
        ' control that is not a Button throws.
        CType(f.Controls.Find(name, True)(0), Button).PerformClick()
    End Sub

    ''' <summary>A key pressed on the window, the way the keyboard raises it.</summary>
    Private Shared Sub Press(f As Form, key As Keys)
        ' OnKeyDown is protected, so it is invoked through reflection on the form; this raises the
        ' form's key handling without the window needing focus.
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {New KeyEventArgs(key)})
    End Sub

    Private Shared Sub WaitFor(condition As Func(Of Boolean))
        ' Waits up to 20 seconds; after the loop the condition is checked once more, and a failure
        ' lists the recorded messages, one per line.
        Dim until = Date.Now.AddSeconds(20)
        Do Until condition() OrElse Date.Now > until
            UI.Pump(100)
        Loop
        Assert.True(condition(), String.Join(vbLf, UI.Messages))
    End Sub

    Private Shared Sub Said(message As String)
        ' The match is on the whole message text, and the failure lists every recorded message.
        Assert.True(UI.Messages.Contains(message), String.Join(vbLf, UI.Messages))
    End Sub

    Private Shared Function Answers(port As Integer) As Boolean
        Try
            ' Any exception, such as a refused connection, counts as not answering; a successful
            ' connection is closed at once.
            Using c As New Net.Sockets.TcpClient("127.0.0.1", port)
                Return True
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
