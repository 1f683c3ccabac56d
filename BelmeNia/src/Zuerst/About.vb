Imports BelmeNia
Imports System.IO

Namespace Global.Zuerst
Public Class About

    Private Sub About_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim mySettings = New Helpers.Settings
        Me.Text = String.Format("About {0}", My.Application.Info.Title)
        LabelVersion.Text = String.Format("Version {0}", My.Application.Info.Version)
        Me.Icon = My.Resources.about_ico
        Dim dtToday As DateTime = DateTime.Now
        LabelCopyright.Text = String.Format("© 2008 - {0} AldeRia Software, Inc.", dtToday.Year)
        Try
            Dim di As New DirectoryInfo(My.Application.Info.DirectoryPath)
            Dim fi As FileInfo
            For Each fi In di.GetFiles()
                ' doFile starts True, and each name test below can only clear it. Every name is
                ' upper-cased first, so the word checks ignore case.
                Dim doFile As Boolean = True
                ' This is a plain case-sensitive string comparison, so only files whose extension
                ' is exactly ".dll" are examined.
                If fi.Extension = ".dll" Then
                    If UCase(fi.Name).Contains("INTEROP") Then doFile = False
                    If UCase(fi.Name).Contains("LINECONTROLS") Then doFile = False
                    If UCase(fi.Name).Contains("MICROSOFT") Then doFile = False
                    If UCase(fi.Name).Contains("MYSQL") Then doFile = False
                    If UCase(fi.Name).Contains("BARCODE") Then doFile = False
                    If UCase(fi.Name).Contains("VSHOST") Then doFile = False
                    If UCase(fi.Name).Contains("WEBVIEW") Then doFile = False
                    If doFile Then
                        ' Both the file version and the assembly version are read. These two
                        ' numbers can differ, and each goes in its own column.
                        Dim vi As FileVersionInfo = FileVersionInfo.GetVersionInfo(fi.FullName)
                        ' GetAssemblyName throws for a DLL that is not a .NET assembly; such a
                        ' file is left out of the list.
                        Dim an As System.Reflection.AssemblyName
                        Try
                            an = System.Reflection.AssemblyName.GetAssemblyName(fi.FullName)
                        Catch ex As BadImageFormatException
                            Continue For
                        End Try
                        ' The new row is built from the file_master table's schema and added to it
                        ' at once. Each qualifying DLL in the folder adds one row.
                        Dim dr As DataRow = Data.Tables("file_master").NewRow()
                        dr("fm_filename") = fi.Name
                        dr("fm_version") = vi.FileVersion
                        dr("fm_assembly") = an.Version.ToString
                        Data.Tables("file_master").Rows.Add(dr)
                    End If
                End If
            Next
            ' The table is filled after the file scan, so a failure during the scan skips this
            ' fill and everything after it.
            Scale_interfacesTableAdapter.Fill(LSD.scale_interfaces)
            Dim iAuth = New Helpers.Authorization


            ' Only this flag decides which branch runs, and all nine detail labels are set in both
            ' branches.
            If iAuth.AuthGrain Then
                LabelScaleInterface.Text = "Installed"

                LabelManufacturerID.Text = mySettings.Grain_SCManufacturer
                LabelAccuracy.Text = mySettings.Grain_SCAccuracy
                LabelCapacity.Text = mySettings.Grain_SCCapacity
                LabelCoC.Text = mySettings.Grain_SCCoC
                LabelModel.Text = mySettings.Grain_SCModel
                LabelMSD.Text = mySettings.Grain_SCMSC
                LabelSerial.Text = mySettings.Grain_SCSerial
                LabelVoD.Text = mySettings.Grain_SCVoD
                LabelCLC.Text = mySettings.Grain_SCCLC
            Else
                LabelScaleInterface.Text = "Not Installed"
                LabelManufacturerID.Text = "NA"
                LabelAccuracy.Text = "NA"
                LabelCapacity.Text = "NA"
                LabelCoC.Text = "NA"
                LabelModel.Text = "NA"
                LabelMSD.Text = "NA"
                LabelSerial.Text = "NA"
                LabelVoD.Text = "NA"
                LabelCLC.Text = "NA"
            End If

            Try
                Dim RK As Microsoft.Win32.RegistryKey
                Dim RKName As String = "SOFTWARE\AldeRia Software, Inc."
                Try
                    ' OpenSubKey returns Nothing when the key is missing, and the label then
                    ' keeps its designer text.
                    RK = My.Computer.Registry.LocalMachine.OpenSubKey(RKName, False)
                    If RK IsNot Nothing Then
                        Using RK
                            ' The += appends to the label's existing text rather than replacing
                            ' it. GetValue returns "" when the value is absent, and Using disposes
                            ' the key afterwards.
                            LabelLastUpdate.Text += RK.GetValue("LastUpdated", "")
                        End Using
                    End If
                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        Catch ex As Exception
            ' This outer handler catches anything thrown before the registry block, so the
            ' remaining steps of the load are skipped.
            MsgBox(ex.ToString)
        End Try



    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        ' Closing the form is the only action the OK button performs.
        Me.Close()
    End Sub
End Class
End Namespace
