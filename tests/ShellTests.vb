Imports System.Reflection
Imports BelmeNia

''' <summary>
''' The iSeries XML service's stand-in (stubs/Http), started for these tests on a free port over a
''' folder of their own that signs in DRIVER1 with the password truck1.
''' </summary>
Public Class XMLServiceStandIn
    Implements IDisposable

    ''' <summary>
    ''' The process id makes the folder unique per test process. The field is public so the update
    ''' test can place its release folder in it.
    ''' </summary>
    Public Shared ReadOnly folder As String = Path.Combine(Path.GetTempPath, "shell-tests-" & Process.GetCurrentProcess.Id)
    Private ReadOnly standIn As Process
    ''' <summary>
    ''' ShellTests' constructor takes no fixture argument, so the addresses are passed on through
    ''' these shared fields.
    ''' </summary>
    Public Shared Url As String
    ''' <summary>A port nothing answers on: the service down.</summary>
    Public Shared Down As String

    ''' <summary>
    ''' xUnit creates this fixture once for all of ShellTests' tests, so the child process and its
    ''' folder are shared by them.
    ''' </summary>
    Public Sub New()
        ' Two ports are taken; the second is released and left unused, so requests to Down find
        ' nothing listening, as long as no other process claims that port meanwhile.
        Dim port = FreePort()
        Url = String.Format("http://127.0.0.1:{0}/uwebxml/UXMLREQ.PGM", port)
        Down = String.Format("http://127.0.0.1:{0}/uwebxml/UXMLREQ.PGM", FreePort())
        Directory.CreateDirectory(Path.Combine(folder, "uwebxml"))
        ' The users file holds one "name password" line ending in LF.
        File.WriteAllText(Path.Combine(folder, "uwebxml", "users"), "DRIVER1 truck1" & vbLf)
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "stubs", "Http", "bin", "Http.exe")
        ' The exe path and the folder are quoted so paths with spaces stay single arguments.
        ' UseShellExecute must be False for output redirection.
        standIn = Process.Start(New ProcessStartInfo("mono", String.Format("""{0}"" {1} ""{2}""", exe, port, folder)) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Asynchronous reading drains the child's redirected output so it cannot block on a full
        ' pipe; with no handler attached, the lines are discarded.
        standIn.BeginOutputReadLine()
        ' The unload hook kills the child even if Dispose is not called. When Dispose has already
        ' run, the HasExited check makes the second call return early.
        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() Dispose()
        ' The child is polled with a TCP connect every 100 ms for up to 20 seconds. If it never
        ' answers, the loop just ends and the tests fail later on their connections.
        Dim until = Date.Now.AddSeconds(20)
        Do Until Date.Now > until
            Try
                Using client As New Net.Sockets.TcpClient("127.0.0.1", port)
                End Using
                Exit Do
            Catch ex As Net.Sockets.SocketException
                Threading.Thread.Sleep(100)
            End Try
        Loop
    End Sub

    ''' <summary>
    ''' Binding port 0 lets the operating system choose a free port, which is read back and
    ''' released. Another process could take it before the child binds it.
    ''' </summary>
    Private Shared Function FreePort() As Integer
        Dim free As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        free.Start()
        FreePort = CType(free.LocalEndpoint, Net.IPEndPoint).Port
        free.Stop()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If standIn.HasExited Then Exit Sub
        standIn.Kill()
        ' Waiting for exit before the recursive delete means the child holds nothing open in the
        ' folder, including the release folder the update test creates.
        standIn.WaitForExit()
        Directory.Delete(folder, True)
    End Sub

End Class

''' <summary>
''' The main window, started as the program starts it, with the dialogs it opens answered by their
''' class name while the test waits.
''' </summary>
Public Class ShellTests
    Implements IClassFixture(Of XMLServiceStandIn), IDisposable

    ''' <summary>
    ''' The program's own folder, where settings.xml, LSD.xml and Update.exe are read and written.
    ''' </summary>
    Private Shared ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory
    ''' <summary>
    ''' A Windows Forms timer ticks on the UI thread even inside a modal dialog's loop, so dialogs
    ''' shown during Start or Click are answered while those calls block.
    ''' </summary>
    Private WithEvents Answerer As New Timer With {.Interval = 100}
    ''' <summary>
    ''' Answers are keyed by the form's short type name, and a test can replace a default answer
    ''' before it calls Start.
    ''' </summary>
    Private ReadOnly Answers As New Dictionary(Of String, Action(Of Form))
    ''' <summary>
    ''' Answered dialogs in order. At a normal start the first two are KeyCreator and Login, which
    ''' is why tests use Skip(2) to look at later dialogs.
    ''' </summary>
    Private ReadOnly Seen As New List(Of String)
    Private main As Zuerst.MainForm

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this reset runs before every test and Dispose
    ''' after it.
    ''' </summary>
    Public Sub New()
        Db.Reset()
        ' The cached data file is removed so only what a test writes through SaveLSD before Start
        ' is present.
        File.Delete(Path.Combine(Folder, "LSD.xml"))
        If Not File.Exists(Path.Combine(Folder, "settings.xml")) Then Call New Helpers.Settings().CreateDefaultSettings()
        ' Settings start at their defaults, whatever another run kept, with the truck's driver set.
        Dim s = BelmeNia.My.MySettings.Default
        ' Each property is reset from its DefaultValue string with its type's converter in the
        ' invariant culture, so a Boolean default of "False" becomes False.
        For Each p As Configuration.SettingsProperty In s.Properties
            s(p.Name) = ComponentModel.TypeDescriptor.GetConverter(p.PropertyType).ConvertFromInvariantString(CStr(p.DefaultValue))
        Next
        ' This must follow the reset loop, which would otherwise replace it with the default.
        s.iseriesXMLPath = XMLServiceStandIn.Url
        s.EnergyDriver = "7"
        Helpers.PublicParms.isConnected = False
        Answers("KeyCreator") = Sub(f) f.DialogResult = DialogResult.Cancel
        ' The lower-case "driver1" typed here is expected back as "DRIVER1" after login.
        Answers("Login") = Sub(f) LogIn(f, "driver1", "truck1")
        UI.AnswerMessages()
        Answerer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Helpers.PublicParms.isConnected = False
        ' After the update's Application.Exit the window's connection check would go on ticking in
        ' this process, and later log in on another class's service from a background thread.
        main?.TimerConnCheck.Stop()
        ' Closing a disposed form throws, hence the check; main is Nothing in tests that never
        ' call Start.
        If main IsNot Nothing AndAlso Not main.IsDisposed Then main.Close()
        main?.Dispose()
        UI.Pump()
        ' The answerer is stopped last, so a dialog that appears while the window closes still
        ' gets its answer.
        Answerer.Stop()
    End Sub

    Private Sub Answerer_Tick(sender As Object, e As EventArgs) Handles Answerer.Tick
        ' The timer is stopped during the tick, so an answer that blocks cannot re-enter this
        ' handler for the same form. The ToList snapshot keeps the loop valid when an answer
        ' closes forms.
        Answerer.Stop()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            Dim answer As Action(Of Form) = Nothing
            ' Only visible modal forms are answered, so MDI children and the main window are never
            ' touched. A dialog that stays open after its answer is answered, and added to Seen,
            ' again on the next tick.
            If f.Modal AndAlso f.Visible AndAlso Answers.TryGetValue(f.GetType.Name, answer) Then
                Seen.Add(f.GetType.Name)
                answer(f)
            End If
        Next
        Answerer.Start()
    End Sub

    Private Shared Sub LogIn(f As Form, user As String, password As String)
        ' Controls with a name finds direct children only. Setting DialogResult on a modal form
        ' closes it and returns that result to its caller.
        f.Controls("TextUsername").Text = user
        f.Controls("TextPassword").Text = password
        f.DialogResult = DialogResult.OK
    End Sub

    Private Function Start() As Zuerst.MainForm
        ' The window is kept in main so Click and Dispose can reach it.
        main = New Zuerst.MainForm
        main.Show()
        UI.Pump(2000)
        Return main
    End Function

    ''' <summary>
    ''' Runs a menu handler of the main window, as its menu item does once the licence shows it.
    ''' </summary>
    Private Sub Click(handler As String)
        ' Non-public handlers are fetched by name and invoked with main as sender, so handlers
        ' behind hidden menu items still run. A wrong name gives Nothing, and the Invoke then
        ' throws.
        main.GetType.GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main, {main, EventArgs.Empty})
        UI.Pump()
    End Sub

    ''' <summary>
    ''' Each row's values are added in the order of the table's columns. The file is written without
    ''' a schema to the LSD.xml path that the constructor cleared.
    ''' </summary>
    Private Shared Sub SaveLSD(table As String, ParamArray rows()() As Object)
        Dim lsd As New DataCache.LSD
        For Each row In rows
            lsd.Tables(table).Rows.Add(row)
        Next
        lsd.WriteXml(Path.Combine(Folder, "LSD.xml"), XmlWriteMode.IgnoreSchema)
    End Sub

    <Fact>
    Public Sub FirstStartOpensGeneralSettingsAndCancelThereEndsTheProgram()
        ' Removing the settings file and the three folders makes this start behave as a first
        ' start; the checks below expect all of them to be created again.
        File.Delete(Path.Combine(Folder, "settings.xml"))
        For Each made In {"sigs", "xml", "scale"}
            If Directory.Exists(Path.Combine(Folder, made)) Then Directory.Delete(Path.Combine(Folder, made), True)
        Next
        Answers("GeneralSettings") = Sub(f) f.DialogResult = DialogResult.Cancel

        Start()

        ' Take(2) requires the order KeyCreator then GeneralSettings, with no login before the
        ' setup.
        Assert.Equal({"KeyCreator", "GeneralSettings"}, Seen.Take(2))
        Assert.Contains(UI.Messages, Function(m) m.Contains("BelmeNia requires that you complete the setup process.  The program will now quit."))
        Assert.False(main.Visible)
        Assert.True(File.Exists(Path.Combine(Folder, "settings.xml")))
        For Each made In {"sigs", "xml", "scale"}
            Assert.True(Directory.Exists(Path.Combine(Folder, made)), made)
        Next
    End Sub

    <Fact>
    Public Sub TheLicenceRefusesAKeyAndTheModuleMenusStayHidden()
        ' The refused key produces its message during the Register click; the dialog is then
        ' cancelled so the start goes on.
        Answers("KeyCreator") = Sub(f)
                                    f.Controls("TextKey").Text = "1234-5678"
                                    CType(f.Controls("ButtonRegister"), Button).PerformClick()
                                    f.DialogResult = DialogResult.Cancel
                                End Sub
        Start()

        Assert.Contains("Licence Key: The licence key is not valid.", UI.Messages)
        For Each item In {main.AgronomyToolStripMenuItem, main.SeedToolStripMenuItem, main.ContainerTrackingToolStripMenuItem,
                          main.EnergyToolStripMenuItem, main.FeedToolStripMenuItem, main.GrainToolStripMenuItem,
                          main.PointOfSaleToolStripMenuItem, main.InterfacesToolStripMenuItem}
            ' item.Text is the failure message, which names the menu that was left available.
            Assert.False(item.Available, item.Text)
        Next
    End Sub

    <Fact>
    Public Sub LoginKeepsTheUserAndTheStatusBarTellsWhetherTheServiceAnswers()
        Start()

        Assert.Equal("DRIVER1", Helpers.PublicParms.iSeriesUsername)
        Assert.Equal("truck1", Helpers.PublicParms.iSeriesPassword)
        Assert.Equal("DRIVER1", main.ToolStripUser.Text)
        Assert.Equal("Connected", main.ToolStripConnStatus.Text)
        ' After a successful login a BackgroundDataTransfer screen is among the MDI children.
        Assert.Contains(main.MdiChildren, Function(f) TypeOf f Is DataCache.BackgroundDataTransfer)

        ' With the service address pointing at the silent port, the default Login answer still
        ' supplies credentials, and the status must change to Disconnected.
        BelmeNia.My.MySettings.Default.iseriesXMLPath = XMLServiceStandIn.Down
        Click("LoginOrChangeUserToolStripMenuItem_Click")
        Assert.Equal("Disconnected", main.ToolStripConnStatus.Text)
    End Sub

    <Fact>
    Public Sub AWrongPasswordAsksForTheLoginAgain()
        Dim logins As Integer = 0
        Answers("Login") = Sub(f)
                               logins += 1
                               ' The first attempt uses a wrong password and the second cancels. A
                               ' count of two shows the login is asked again after the failure and
                               ' that cancelling ends the asking.
                               If logins = 1 Then LogIn(f, "driver1", "wrong") Else f.DialogResult = DialogResult.Cancel
                           End Sub
        Start()

        Assert.Equal(2, logins)
        Assert.Equal("Disconnected", main.ToolStripConnStatus.Text)
    End Sub

    <Fact>
    Public Sub ForceISeriesReauthenticationAsksForTheLoginAgain()
        Start()
        Click("ForceISeriesReauthenticationToolStripMenuItem_Click")

        ' Two logins: one at start and one after the forced reauthentication.
        Assert.Equal(2, Seen.Where(Function(s) s = "Login").Count)
    End Sub

    <Fact>
    Public Sub AboutListsTheProgramsAssemblies()
        Dim files As New List(Of String)
        Answers("About") = Sub(f)
                               ' The file names come from the dialog's file_master table. The
                               ' dialog is closed rather than given a DialogResult.
                               files.AddRange(CType(f, Zuerst.About).Data.Tables("file_master").Rows.Cast(Of DataRow).Select(Function(r) CStr(r("fm_filename"))))
                               f.Close()
                           End Sub
        Start()
        Click("AboutToolStripMenuItem_Click")

        Assert.Contains("Suite.dll", files)
        Assert.DoesNotContain("MySql.Data.dll", files)
        Assert.Empty(UI.Messages)
    End Sub

    <Fact>
    Public Sub HelpOpensSOS()
        Start()
        Click("AldeRiaSOSToolStripMenuItem_Click")

        ' Single throws unless exactly one SOS window is open.
        Dim sos = Application.OpenForms.OfType(Of Zuerst.SOS).Single
        Assert.True(sos.Visible)
        sos.Close()
    End Sub

    <Fact>
    Public Sub ResetWindowPositionsClearsTheSavedPositions()
        ' The object initializer sets two saved window states before the start; the reset is then
        ' checked through a fresh Helpers.Settings.
        Dim positions As New Helpers.Settings With {.WindowState_ScaleTicket = "10,10,400,300", .WindowState_TenderInvoice = "Maximized"}
        Start()
        UI.AnswerMessages(DialogResult.Yes)
        Click("ResetWindowPositionsToolStripMenuItem_Click")

        Dim saved As New Helpers.Settings
        Assert.Equal("", saved.WindowState_ScaleTicket)
        Assert.Equal("", saved.WindowState_TenderInvoice)
        Assert.Contains(UI.Messages, Function(m) m.EndsWith("All window position and states have been reset."))
    End Sub

    <Fact>
    Public Sub EachJoinedMenuItemOpensItsScreen()
        ' The three settings screens are modal and are cancelled. The other handlers open MDI
        ' screens, which are checked below.
        For Each dialog In {"EnergySettings", "AgronomySettings", "GeneralSettings"}
            Answers(dialog) = Sub(f) f.DialogResult = DialogResult.Cancel
        Next
        Start()
        For Each handler In {"FuelDispatchToolStripMenuItem_Click", "TankMaintenanceToolStripMenuItem_Click",
                             "DeliveryInvoicingToolStripMenuItem_Click", "BlendingToolStripMenuItem_Click",
                             "EnergySettingsToolStripMenuItem_Click", "SettingsAgronomyToolStripMenuItem1_Click",
                             "SettingsToolStripMenuItem_Click"}
            Click(handler)
        Next

        For Each screen In {GetType(FuelDispatch), GetType(TankMaintenance), GetType(xRemoteInvoicing), GetType(FertilizerBlending)}
            Assert.Contains(main.MdiChildren, Function(f) f.GetType Is screen)
        Next
        ' Skip(2) drops the start's KeyCreator and Login, leaving the settings dialogs in the
        ' order their handlers ran.
        Assert.Equal({"EnergySettings", "AgronomySettings", "GeneralSettings"}, Seen.Skip(2))
    End Sub

    <Fact>
    Public Sub ASuiteMenuItemOpensItsStandInOnce()
        Start()
        Click("ScaleTicketsToolStripMenuItem_Click")
        Dim ticket = main.MdiChildren.OfType(Of Grain.ScaleTicketMaster).Single
        Assert.Contains("Stand-in for Grain.ScaleTicketMaster", ticket.Controls("LabelStandIn").Text)

        ' A second click must refuse with a message and leave one ticket screen.
        Click("ScaleTicketsToolStripMenuItem_Click")
        Assert.Single(main.MdiChildren.OfType(Of Grain.ScaleTicketMaster))
        Assert.Contains(UI.Messages, Function(m) m.Contains("Only one active scale ticket is permitted."))
    End Sub

    <Fact>
    Public Sub TheScaleInterfaceOpensOnce()
        ' One local scale gives one scale menu entry. The Finally block clears the value so later
        ' tests start without a scale.
        Dim scales As New Helpers.Settings With {.Grain_LocalScales = "1"}
        Try
            Start()
            Click("ScaleInterfaceToolStripMenuItem01_Click")
            Click("ScaleInterfaceToolStripMenuItem01_Click")
            ' Two clicks, one window, and its title numbers the scale with three digits.
            Assert.Equal("Scale Interface 001", main.MdiChildren.OfType(Of Grain.ScaleInterface).Single.Text)
        Finally
            scales.Grain_LocalScales = ""
        End Try
    End Sub

    <Fact>
    Public Sub CtrlTShowsTheTestMenuAndPrintInvoiceFindsTheCachedInvoice()
        SaveLSD("transaction_master", {7L, 1001L, 55, #3/4/2026#, True})
        Dim printed As Boolean
        Dim screens As New List(Of Form)
        ' The first answer asks for invoice 55, which is in the cache, and printing disposes the
        ' dialog. The second asks for 56, which is not, so the dialog stays and is closed here.
        ' Each screen is kept for disposal at the end.
        Answers("InvoiceTest") = Sub(f)
                                     Dim screen = CType(f, Zuerst.InvoiceTest)
                                     screens.Add(screen)
                                     screen.TextInvoice.Text = If(printed, "56", "55")
                                     screen.TextCustomer.Text = "1001"
                                     ' The entered time differs from the cached value's midnight,
                                     ' so finding invoice 55 shows the lookup matches on the day.
                                     screen.DateTimeInvdate.Value = #3/4/2026 10:30:00 AM#
                                     screen.Radio1UP.Checked = True
                                     screen.ButtonPrint.PerformClick()
                                     printed = screen.IsDisposed
                                     If Not printed Then screen.Close()
                                 End Sub
        Start()
        ' Ctrl+T is sent to the KeyDown handler by reflection; it must reveal the Design menu and
        ' turn on isDebug.
        main.GetType.GetMethod("MainForm_KeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main, {main, New KeyEventArgs(Keys.Control Or Keys.T)})
        Assert.True(main.DesignToolStripMenuItem.Available)
        Assert.True(Helpers.isDebug)

        Click("PrintInvoiceToolStripMenuItem_Click")
        Assert.True(printed)
        Assert.DoesNotContain(UI.Messages, Function(m) m.Contains("Invoice not found"))

        Click("PrintInvoiceToolStripMenuItem_Click")
        Assert.Contains("Invoice Not Found: Invoice not found, please try again", UI.Messages)
        ' A dialog that is only closed would be disposed by the finalizer after the display is gone.
        screens.ForEach(Sub(f) f.Dispose())
    End Sub

    <Fact>
    Public Sub TestSuggestAppendCountsTheCachedCustomersAndFindsOneByName()
        ' 95000 cached customers, with ids 1 upward named "TEST ACCOUNT " plus the id; the array
        ' of rows fills SaveLSD's ParamArray.
        SaveLSD("customer_master", Enumerable.Range(1, 95000).Select(Function(i) New Object() {CLng(i), "TEST ACCOUNT " & i}).ToArray)
        Start()
        Click("TestSuggestAppendToolStripMenuItem_Click")
        UI.Pump(3000)

        Dim screen = Application.OpenForms.OfType(Of Zuerst.TestSuggestAppend).Single
        Assert.Contains(UI.Messages, Function(m) m.EndsWith("There are 95000 records in the customer master file."))
        screen.TextBox1.Text = "TEST ACCOUNT 4711"
        ' Enter is delivered to the handler by reflection; the name typed above must put its id,
        ' 4711, into TextBox2.
        screen.GetType.GetMethod("TextBox1_KeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(screen, {screen.TextBox1, New KeyEventArgs(Keys.Enter)})
        Assert.Equal("4711", screen.TextBox2.Text)
        screen.Close()
    End Sub

    <Fact>
    Public Sub ExitWithUnsentTransactionsCountsDownBeforeClosing()
        ' One cached transaction, with False in its last field, is enough for the exit to wait.
        SaveLSD("transaction_master", {8L, 1001L, 57, Date.Today, False})
        Dim countdown As String = Nothing
        Answers("WaitForSynch") = Sub(f)
                                      ' After the 1200 pause the label reads 29 seconds, one step
                                      ' below the 30 it starts from, before the wait is accepted.
                                      UI.Pump(1200)
                                      countdown = f.Controls.Find("LabelStatus", True)(0).Text
                                      f.DialogResult = DialogResult.OK
                                  End Sub
        Start()
        Assert.True(Helpers.isConnected)
        Click("ExitToolStripMenuItem_Click")

        ' Only WaitForSynch may follow the start's two dialogs.
        Assert.Equal({"WaitForSynch"}, Seen.Skip(2))
        Assert.Equal("Closing in 29 seconds...", countdown)
        Assert.False(main.Visible)
    End Sub

    <Fact>
    Public Sub TheStartAsksToUpdateOnlyWhenTheServerHoldsANewerBuildAndYesStartsTheUpdater()
        ' The server's gui build is the highest version of the files in its GUI/_release: the updater's 1.0.
        Dim release = Path.Combine(XMLServiceStandIn.folder, "GUI", "_release")
        Directory.CreateDirectory(release)
        File.Copy(Path.Combine(Folder, "Update.exe"), Path.Combine(release, "Update.exe"), True)
        ' Scheme, host and port of the service address, with no path; the update server setting
        ' and table both use it.
        Dim server = New Uri(XMLServiceStandIn.Url).GetLeftPart(UriPartial.Authority)
        BelmeNia.My.MySettings.Default.UpdateServer = server
        BelmeNia.My.MySettings.Default.CheckForUpdates = True
        Db.Execute(Db.ISeries("server.example"), "UPDATE update_server2 SET us_server = ?", server & "/")
        Dim updater = Path.Combine(Folder, "Update.exe")
        ' Finds updater processes by reading /proc/<id>/cmdline, so it works only where that file
        ' system exists; the File.Exists check skips processes without the file.
        Dim updaters = Function() Process.GetProcesses().Where(Function(p) File.Exists("/proc/" & p.Id & "/cmdline") AndAlso File.ReadAllText("/proc/" & p.Id & "/cmdline").Contains(updater)).ToList
        Try
            ' An installed version higher than the server's build must not lead to an update
            ' prompt.
            InstallGUIVersion("9999.00")
            Start()
            Assert.DoesNotContain(UI.Messages, Function(m) m.Contains("Updates are available"))
            main.Close()

            ' An installed 0.00 is older than the server's build, so this start should offer the
            ' update.
            InstallGUIVersion("0.00")
            ' Mono gives the kernel's version as the OS version, which the check takes for an old
            ' Windows: from the default settings it first traces this host's address, of which it may have one.
            Dim fresh As New Helpers.Settings With {.MigrateDotNet = False}
            UI.AnswerMessages(DialogResult.Yes)
            Start()
            Assert.Contains(UI.Messages, Function(m) m.Contains("Updates are available for BelmeNia."))
            Dim until = Date.Now.AddSeconds(10)
            ' Waits up to ten seconds for an updater process to appear, then requires exactly one
            ' that is still running.
            Do Until updaters().Any OrElse Date.Now > until
                UI.Pump(100)
            Loop
            UI.Pump(3000)
            Assert.Single(updaters(), Function(p) Not p.HasExited)
        Finally
            ' Removing the version lets the next start write its own; any updater still running is
            ' killed.
            InstallGUIVersion(Nothing)
            updaters().Where(Function(p) Not p.HasExited).ToList.ForEach(Sub(p) p.Kill())
        End Try
    End Sub

    ''' <summary>Sets the gui version the program keeps in the registry; Nothing removes it, and the next start writes its own.</summary>
    Private Shared Sub InstallGUIVersion(version As String)
        ' CreateSubKey opens the key or creates it. DeleteValue with False does not throw when the
        ' value is missing.
        Using key = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\AldeRia Software, Inc.")
            If version Is Nothing Then key.DeleteValue("CurrentVersionGUI", False) Else key.SetValue("CurrentVersionGUI", version)
        End Using
    End Sub

End Class
