Imports System.Net
Imports System.IO
Imports System.Data.OleDb

Public Class FormMain

  Private Shared ReadOnly Property host As String
    Get
      Return My.Settings.FtpServer
    End Get
  End Property
  Private Const username As String = "USERNAME"
  Private Const password As String = "PASSWORD"

  Private dBase As String
  Private cVersion As Integer
  Private rVersion As Integer
  Private rSize As Integer
  Private rSQL As Integer
  Private bExtraFiles As Boolean
  Private bExtraDone As Boolean
  Private bAppDone As Boolean
  Private appMode As String = "Release"

  'get database file from server
  Private Sub ButtonGetDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGetDB.Click

    Dim u As Uri
    Dim client As New WebClient()

    Try
      client.Credentials = New NetworkCredential(FormMain.username, FormMain.password)

      'see if the SQL should be updated
      If rSQL Then

        'get the sql script from the server
        LabelStatus.Text = "Getting database file..."
        My.Application.DoEvents()
        u = New Uri(String.Format("{0}/apcupdate/EAD/{1}", FormMain.host, "Data.mdb"))
        client.DownloadFile(u, String.Format("{0}\data.mdb", My.Computer.FileSystem.SpecialDirectories.Temp))
        LabelStatus.Text = "Done..."
        My.Application.DoEvents()

        'rename database file
        If Not File.Exists(String.Format("{0}\{1}", My.Application.Info.DirectoryPath, "bad Data.mdb")) Then
          File.Move(String.Format("{0}\{1}", My.Application.Info.DirectoryPath, "data.mdb"), String.Format("{0}\{1}", My.Application.Info.DirectoryPath, "bad Data.mdb"))
        Else
          File.Delete(String.Format("{0}\{1}", My.Application.Info.DirectoryPath, "bad Data.mdb"))
          File.Move(String.Format("{0}\{1}", My.Application.Info.DirectoryPath, "data.mdb"), String.Format("{0}\{1}", My.Application.Info.DirectoryPath, "bad Data.mdb"))
        End If

      End If

      'copy the new database file to the directory and store it
      File.Move(String.Format("{0}\{1}", My.Computer.FileSystem.SpecialDirectories.Temp, "data.mdb"), String.Format("{0}\{1}", My.Application.Info.DirectoryPath, "data.mdb"))

      'let the user know the database has been updated and close the project
      System.Windows.Forms.MessageBox.Show("Update Complete", "Update Databse File", MessageBoxButtons.OK, MessageBoxIcon.Information)
      Me.Close()

    Catch ex As Exception
      MessageBox.Show(ex.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    Finally
      client.Dispose()
    End Try

  End Sub

  'import all the sql commands into the database
  Private Sub ButtonImportSQL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonImportSQL.Click

    Try
      'show dialog to get the sql file
      OpenFileDialog.ShowDialog()

      'parse the sql file
      If OpenFileDialog.FileName <> Nothing Then
        ParseSQL(OpenFileDialog.FileName, False)
      End If

    Catch ex As Exception
      MessageBox.Show(ex.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try

  End Sub

  'pull all the updates from the server
  Private Sub ButtonUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUpdate.Click

    'pull the extra files from the server
    PullExtraFiles()

    'pull the executable from the server
    If CheckTest.Checked Then
      PullTest()
    ElseIf CheckCustTest.Checked Then
      PullCustTest()
    Else
      PullRelease()
    End If

  End Sub

  'show test updates
  Private Sub CheckCustTest_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckCustTest.CheckedChanged

    'check if the checkbox has been checked
    If CheckCustTest.Checked Then

      'start the query using cust test files
      QueryCustTest()
      appMode = "CustTest"

    Else

      'query for the update
      QueryRelease()
      appMode = "Release"

    End If

  End Sub

  'show test update
  Private Sub CheckTest_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckTest.CheckedChanged

    'check if the checkbox has been checked
    If CheckTest.Checked Then

      'start the query using the test files
      QueryTest()
      appMode = "Test"

    Else

      'query for the update
      QueryRelease()
      appMode = "Release"

    End If

  End Sub

  'control key handler
  Private Sub FormMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

    'set controls to be visible if special control keys have been pressed
    If e.Control Then
      If e.KeyCode = Keys.T Then
        CheckTest.Visible = True
      ElseIf e.KeyCode = Keys.F Then
        ButtonUpdate.Enabled = True
      ElseIf e.KeyCode = Keys.D Then
        ButtonGetDB.Visible = True
      ElseIf e.KeyCode = Keys.C Then
        CheckCustTest.Visible = True
      End If
    End If

  End Sub

  'load and get running version
  Private Sub FormMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    'set the title bar text
    Me.Text = "BelmeNia Updates"
    QueryRelease()

  End Sub

  'handles all the files
  Private Sub DownloadComplete(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

    Dim w As StreamWriter
    Dim fInfo As FileInfo

    Try

      'set the progress bar back to 0
      ProgressTransfer.Value = 0
      ButtonUpdate.Enabled = True

      'check to see if this was the executable being downloaded
      If Not bExtraFiles Then

        'get a file info object
        fInfo = New FileInfo(String.Format("{0}\{1}", My.Computer.FileSystem.SpecialDirectories.Temp, "BelmeNia.exe"))

        'confirm it has data inside of it
        If e.Error IsNot Nothing OrElse e.Cancelled OrElse fInfo.Length = 0 Then
          LabelStatus.Text = "Could not download files...."
          MessageBox.Show("There was an issue downloading the file. Please try the update again.", "Update BelmeNia", MessageBoxButtons.OK, MessageBoxIcon.Information)
          Exit Sub
        End If

        'delete the current file
        File.Delete(String.Format("{0}\{1}", My.Application.Info.DirectoryPath, "BelmeNia.exe"))

        'copy the new file to the directory
        File.Move(String.Format("{0}\{1}", My.Computer.FileSystem.SpecialDirectories.Temp, "BelmeNia.exe"), String.Format("{0}\{1}", My.Application.Info.DirectoryPath, "BelmeNia.exe"))

        'inform user of message box and close the program so it can update
        LabelStatus.Text = "Ready"
        MessageBox.Show("The update has completed sucessfully.", "Update BelmeNia", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Me.Close()

      Else

        'move the extra file to the directory
        Try
          File.Move(String.Format("{0}\{1}", My.Computer.FileSystem.SpecialDirectories.Temp, "LCLCP32.dll"), String.Format("{0}\{1}", My.Application.Info.DirectoryPath, "LCLCP32.dll"))
        Catch ex As Exception
        Finally
          bExtraDone = True
        End Try

        'move the extra file to the directory
        Try
          File.Move(String.Format("{0}\{1}", My.Computer.FileSystem.SpecialDirectories.Temp, "LCLib32.dll"), String.Format("{0}\{1}", My.Application.Info.DirectoryPath, "LCLib32.dll"))
        Catch ex As Exception
        Finally
          bExtraDone = True
        End Try

        'move the extra file to the directory
        Try
          File.Move(String.Format("{0}\{1}", My.Computer.FileSystem.SpecialDirectories.Temp, "LCLP0232.dll"), String.Format("{0}\{1}", My.Application.Info.DirectoryPath, "LCLP0232.dll"))
        Catch ex As Exception
        Finally
          bExtraDone = True
        End Try

        'move the extra file to the directory
        Try
          File.Move(String.Format("{0}\{1}", My.Computer.FileSystem.SpecialDirectories.Temp, "LCPSample.exe"), String.Format("{0}\{1}", My.Application.Info.DirectoryPath, "LCPSample.exe"))
        Catch ex As Exception
        Finally
          bExtraDone = True
        End Try

        'inform the user the software has updated
        LabelStatus.Text = "Ready"

      End If

      'write out the build file
      w = New StreamWriter("build.txt", False)
      w.WriteLine(appMode)
      w.Flush()
      w.Close()

    Catch ex As Exception
      MessageBox.Show(ex.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try

  End Sub

  'handles progress of file transfer
  Private Sub DownloadProgressChanged(ByVal sender As System.Object, ByVal e As System.Net.DownloadProgressChangedEventArgs)

    Try
      LabelStatus.Text = String.Format("Transferring {0} of {1} bytes...", FormatNumber(e.BytesReceived, 0), FormatNumber(rSize, 0))
      ProgressTransfer.Value = CInt(e.BytesReceived)
    Catch ex As Exception
    End Try

  End Sub

  'parse the sql script file to update the database
  Private Sub ParseSQL(ByVal filename As String, ByVal supress As Boolean)

    Dim fileContents As String
    Dim commands() As String
    Dim cmd As New OleDbCommand
    Dim fileReader As StreamReader
    Dim dbConnection As New OleDbConnection

    Try
      'read SQL from file
      fileReader = New StreamReader(filename)
      fileContents = fileReader.ReadToEnd
      fileReader.Close()
      fileReader.Dispose()

      'initialize database connection
      dbConnection.ConnectionString = _
        String.Format("Provider=Microsoft.Jet.OLEDB.4.0;Data Source={0}\data.mdb;Persist Security Info=True;Jet OLEDB:Database Password=DB_PASSWORD", My.Application.Info.DirectoryPath)
      dbConnection.Open()

      'start running commands
      commands = Split(fileContents, vbNewLine)

      'loop through the commands
      For i As Integer = 0 To UBound(commands)

        If Trim(commands(i)).Length Then
          cmd = New OleDbCommand
          cmd.Connection = dbConnection
          cmd.CommandText = commands(i)
          Try
            cmd.ExecuteNonQuery()
          Catch ex As Exception
            If Not supress Then
              MessageBox.Show("An error has occurred while parsing the SQL file.  Most likely this error can be ignored." & vbNewLine & _
                                 "If you have problems with the software after the update is complete, please contact AldeRia Support." & vbNewLine & vbNewLine & _
                                 "The error message text is as follows: " & ex.ToString, "Parsing Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
          End Try

        End If

      Next

      dbConnection.Close()

    Catch ex As Exception
      MessageBox.Show(ex.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try

  End Sub

  'pull the test updates
  Private Sub PullCustTest()

    Dim u As Uri
    Dim client As New WebClient()

    ButtonUpdate.Enabled = True
    AddHandler client.DownloadProgressChanged, New DownloadProgressChangedEventHandler(AddressOf DownloadProgressChanged)
    AddHandler client.DownloadFileCompleted, New System.ComponentModel.AsyncCompletedEventHandler(AddressOf DownloadComplete)

    Try
      client.Credentials = New NetworkCredential(FormMain.username, FormMain.password)
      If rSQL <> 0 Then

        'get the sql script from the server
        LabelStatus.Text = "Getting database update SQL scripts..."
        My.Application.DoEvents()
        u = New Uri(String.Format("{0}/apcupdate/EAD/CustTest/{1}/update.sql", FormMain.host, rVersion))
        client.DownloadFile(u, String.Format("{0}\update.sql", My.Computer.FileSystem.SpecialDirectories.Temp))

        'parse the sql scripts once retrieved from the server
        LabelStatus.Text = "Processing database update scripts..."
        My.Application.DoEvents()
        ParseSQL(String.Format("{0}\update.sql", My.Computer.FileSystem.SpecialDirectories.Temp), True)

      End If

      'get the executable file from the server
      u = New Uri(String.Format("{0}/apcupdate/EAD/CustTest/{1}/BelmeNia.exe", FormMain.host, rVersion))
      client.DownloadFileAsync(u, String.Format("{0}\{1}", My.Computer.FileSystem.SpecialDirectories.Temp, "BelmeNia.exe"))
      bAppDone = True

    Catch ex As Exception
      MessageBox.Show(ex.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    Finally
      client.Dispose()
    End Try

  End Sub

  'pull extra files
  Private Sub PullExtraFiles()

    Dim filename As String
    Dim t As String = Nothing
    Dim u As Uri
    Dim client As New System.Net.WebClient

    ButtonUpdate.Enabled = True
    AddHandler client.DownloadProgressChanged, New DownloadProgressChangedEventHandler(AddressOf DownloadProgressChanged)
    AddHandler client.DownloadFileCompleted, New System.ComponentModel.AsyncCompletedEventHandler(AddressOf DownloadComplete)

    client.Credentials = New NetworkCredential(FormMain.username, FormMain.password)

    Try

      'sample program
      filename = "LCPSample.exe"
      If Not File.Exists(filename) Then
        If t = Nothing Then t = filename Else t = String.Format("{0},{1}", t, filename)
        bExtraFiles = True
      End If

      'sample dll
      filename = "LCLCP32.dll"
      If Not File.Exists(filename) Then
        If t = Nothing Then t = filename Else t = String.Format("{0},{1}", t, filename)
        bExtraFiles = True
      End If

      'sample dll
      filename = "LCLib32.dll"
      If Not File.Exists(filename) Then
        If t = Nothing Then t = filename Else t = String.Format("{0},{1}", t, filename)
        bExtraFiles = True
      End If

      'sample dll
      filename = "LCLP0232.dll"
      If Not File.Exists(filename) Then
        If t = Nothing Then t = filename Else t = String.Format("{0},{1}", t, filename)
        bExtraFiles = True
      End If

      'pull the extra files from the server
      If bExtraFiles And t <> Nothing Then
        Dim tokens As String() = t.Split(Convert.ToChar(","))
        For Each s As String In tokens
          bExtraDone = False
          LabelStatus.Text = "Getting extra files..."
          My.Application.DoEvents()
          u = New Uri(String.Format("{0}/apcupdate/EAD/{1}", FormMain.host, s))
          client.DownloadFileAsync(u, String.Format("{0}\{1}", My.Computer.FileSystem.SpecialDirectories.Temp, s))
          While Not bExtraDone
            My.Application.DoEvents()
          End While
        Next
      End If

    Catch ex As Exception
      MessageBox.Show(ex.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    Finally
      client.Dispose()
      bExtraFiles = False
      bExtraDone = True
    End Try

  End Sub

  'pull the normal updates
  Private Sub PullRelease()

    Dim u As Uri
    Dim client As New WebClient()

    ButtonUpdate.Enabled = True
    AddHandler client.DownloadProgressChanged, New DownloadProgressChangedEventHandler(AddressOf DownloadProgressChanged)
    AddHandler client.DownloadFileCompleted, New System.ComponentModel.AsyncCompletedEventHandler(AddressOf DownloadComplete)

    Try
      client.Credentials = New NetworkCredential(FormMain.username, FormMain.password)

      'see if the SQL should be updated
      If rSQL Then

        'get the sql script from the server
        LabelStatus.Text = "Getting database update SQL scripts..."
        My.Application.DoEvents()
        u = New Uri(String.Format("{0}/apcupdate/EAD/{1}/update.sql", FormMain.host, rVersion))
        client.DownloadFile(u, String.Format("{0}\update.sql", My.Computer.FileSystem.SpecialDirectories.Temp))

        'parse the sql scripts once retrieved from the server
        LabelStatus.Text = "Processing database update scripts..."
        My.Application.DoEvents()
        ParseSQL(String.Format("{0}\update.sql", My.Computer.FileSystem.SpecialDirectories.Temp), True)

      End If

      'get the executable file from the server
      u = New Uri(String.Format("{0}/apcupdate/EAD/{1}/BelmeNia.exe", FormMain.host, rVersion))
      client.DownloadFileAsync(u, String.Format("{0}\{1}", My.Computer.FileSystem.SpecialDirectories.Temp, "BelmeNia.exe"))
      bAppDone = True

    Catch ex As Exception
      MessageBox.Show(ex.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    Finally
      client.Dispose()
    End Try

  End Sub

  'pull the test updates
  Private Sub PullTest()

    Dim u As Uri
    Dim client As New WebClient()

    ButtonUpdate.Enabled = True
    AddHandler client.DownloadProgressChanged, New DownloadProgressChangedEventHandler(AddressOf DownloadProgressChanged)
    AddHandler client.DownloadFileCompleted, New System.ComponentModel.AsyncCompletedEventHandler(AddressOf DownloadComplete)

    Try
      client.Credentials = New NetworkCredential(FormMain.username, FormMain.password)
      If rSQL <> 0 Then

        'get the sql script from the server
        LabelStatus.Text = "Getting database update SQL scripts..."
        My.Application.DoEvents()
        u = New Uri(String.Format("{0}/apcupdate/EAD/TEST/{1}/update.sql", FormMain.host, rVersion))
        client.DownloadFile(u, String.Format("{0}\update.sql", My.Computer.FileSystem.SpecialDirectories.Temp))

        'parse the sql scripts once retrieved from the server
        LabelStatus.Text = "Processing database update scripts..."
        My.Application.DoEvents()
        ParseSQL(String.Format("{0}\update.sql", My.Computer.FileSystem.SpecialDirectories.Temp), True)

      End If

      'get the executable file from the server
      u = New Uri(String.Format("{0}/apcupdate/EAD/TEST/{1}/BelmeNia.exe", FormMain.host, rVersion))
      client.DownloadFileAsync(u, String.Format("{0}\{1}", My.Computer.FileSystem.SpecialDirectories.Temp, "BelmeNia.exe"))
      bAppDone = True

    Catch ex As Exception
      MessageBox.Show(ex.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    Finally
      client.Dispose()
    End Try

  End Sub

  'get web server version
  Private Sub QueryCustTest()

    Dim u As Uri
    Dim dFile As String
    Dim srFile As StreamReader
    Dim fvInfo As FileVersionInfo
    Dim client As New WebClient()

    dFile = String.Format("{0}\update.data", My.Computer.FileSystem.SpecialDirectories.Temp)

    Try

      'get the current version 
      fvInfo = FileVersionInfo.GetVersionInfo(String.Format("{0}/BelmeNia.exe", My.Application.Info.DirectoryPath))
      cVersion = fvInfo.FileBuildPart

      'get the update information
      u = New Uri(String.Format("{0}/apcupdate/EAD/CustTest/update.data", FormMain.host))
      client.Credentials = New NetworkCredential(FormMain.username, FormMain.password)
      client.DownloadFile(u, dFile)

      'get the data from the webserver to show to the user
      srFile = New StreamReader(dFile)
      rVersion = srFile.ReadLine
      rSize = srFile.ReadLine
      rSQL = srFile.ReadLine
      srFile.Dispose()
      File.Delete(dFile)

      'show the version information data to the user
      LabelIV.Text = "7.0." & cVersion
      LabelCV.Text = "7.0." & rVersion
      LabelSize.Text = FormatNumber(rSize, 0, TriState.False, TriState.False, TriState.True) & " bytes"

      'check if software is updated and specify to user
      If rVersion <= cVersion Then
        System.Windows.Forms.MessageBox.Show("BelmeNia is up-to-date.  Please check back for updates at a later time.", "BelmeNia Updates", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Exit Sub
      End If

      'define the size of the progreess bar in bytes
      ProgressTransfer.Maximum = rSize + 1
      ButtonUpdate.Enabled = True

    Catch ex As Exception
      MessageBox.Show(ex.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try

  End Sub

  'get web server version
  Private Sub QueryRelease()

    Dim u As Uri
    Dim dFile As String
    Dim srFile As StreamReader
    Dim fvInfo As FileVersionInfo
    Dim client As New WebClient()

    dFile = String.Format("{0}\update.data", My.Computer.FileSystem.SpecialDirectories.Temp)

    Try

      'get the current version 
      fvInfo = FileVersionInfo.GetVersionInfo(String.Format("{0}/BelmeNia.exe", My.Application.Info.DirectoryPath))
      cVersion = fvInfo.FileBuildPart

      'get the update information
      u = New Uri(String.Format("{0}/apcupdate/EAD/update.data", FormMain.host))
      client.Credentials = New NetworkCredential(FormMain.username, FormMain.password)
      client.DownloadFile(u, dFile)

      'get the data from the webserver to show to the user
      srFile = New StreamReader(dFile)
      rVersion = srFile.ReadLine
      rSize = srFile.ReadLine
      rSQL = srFile.ReadLine
      srFile.Dispose()
      File.Delete(dFile)

      'show the version information data to the user
      LabelIV.Text = "7.0." & cVersion
      LabelCV.Text = "7.0." & rVersion
      LabelSize.Text = FormatNumber(rSize, 0, TriState.False, TriState.False, TriState.True) & " bytes"

      'check if software is updated and specify to user
      If rVersion <= cVersion Then
        System.Windows.Forms.MessageBox.Show("BelmeNia is up-to-date.  Please check back for updates at a later time.", "BelmeNia Updates", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Exit Sub
      End If

      'define the size of the progreess bar in bytes
      ProgressTransfer.Maximum = rSize + 1
      ButtonUpdate.Enabled = True

    Catch ex As Exception
      MessageBox.Show(ex.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try

  End Sub

  'get web server version
  Private Sub QueryTest()

    Dim u As Uri
    Dim dFile As String
    Dim srFile As StreamReader
    Dim fvInfo As FileVersionInfo
    Dim client As New WebClient()

    dFile = String.Format("{0}\update.data", My.Computer.FileSystem.SpecialDirectories.Temp)

    Try

      'get the current version 
      fvInfo = FileVersionInfo.GetVersionInfo(String.Format("{0}/BelmeNia.exe", My.Application.Info.DirectoryPath))
      cVersion = fvInfo.FileBuildPart

      'get the update information
      u = New Uri(String.Format("{0}/apcupdate/EAD/TEST/update.data", FormMain.host))
      client.Credentials = New NetworkCredential(FormMain.username, FormMain.password)
      client.DownloadFile(u, dFile)

      'get the data from the webserver to show to the user
      srFile = New StreamReader(dFile)
      rVersion = srFile.ReadLine
      rSize = srFile.ReadLine
      rSQL = srFile.ReadLine
      srFile.Dispose()
      File.Delete(dFile)

      'show the version information data to the user
      LabelIV.Text = "7.0." & cVersion
      LabelCV.Text = "7.0." & rVersion
      LabelSize.Text = FormatNumber(rSize, 0, TriState.False, TriState.False, TriState.True) & " bytes"

      'check if software is updated and specify to user
      If rVersion <= cVersion Then
        System.Windows.Forms.MessageBox.Show("BelmeNia is up-to-date.  Please check back for updates at a later time.", "BelmeNia Updates", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Exit Sub
      End If

      'define the size of the progreess bar in bytes
      ProgressTransfer.Maximum = rSize + 1
      ButtonUpdate.Enabled = True

    Catch ex As Exception
      MessageBox.Show(ex.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try

  End Sub

End Class
