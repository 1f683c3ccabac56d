' Offers the user an application update and backs up the database first. On load it shows the
' installed version and starts loading the remote release notes in a browser control. Clicking
' Update writes each database table to its own XML file in the temp folder, then runs the
' ClickOnce download. The flag exposed by GotUpdate is set only when that sequence finishes
' without an exception escaping. The Continue button's caption acts as its state: before an update
' it closes with a reminder, and after one it closes silently. A third button opens one of two
' sync dialogs, picked by the InterfaceType setting, and errors are reported through ShowEx.
Imports System.Web
Imports System.Xml
Imports System.IO
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient

Public Class UpdateAvailable

  ''' <summary>
  ''' Becomes True only after the backup and the download have both returned inside
  ''' ButtonUpdate_Click. Nothing resets it, so once set it stays True for the life of this form
  ''' instance.
  ''' </summary>
  Private updated As Boolean = False

  ''' <summary>
  ''' Read-only view of the updated field for code that still holds this form after it closes. It
  ''' reads False when the user closes without updating, and also when the backup-and-download
  ''' sequence threw before finishing.
  ''' </summary>
  Public ReadOnly Property GotUpdate() As Boolean
    Get
      Return updated
    End Get
  End Property

  ''' <summary>
  ''' The caption, accelerator ampersand included, selects the action. "&amp;Close" is the caption
  ''' before an update and reminds the user where to find the update later. "E&amp;xit" is set only
  ''' after a successful download and closes without a message. Any other caption makes the click do
  ''' nothing, so a caption change elsewhere must keep these exact strings or the button stops
  ''' closing the form.
  ''' </summary>
  Private Sub ButtonContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonContinue.Click
    Try
      Select Case ButtonContinue.Text
        Case "&Close"
          MessageBox.Show("You may choose to run the update at anytime from the Tools file menu.", _
              My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
          Me.Close()
        Case "E&xit"
          Me.Close()
      End Select
    Catch ex As Exception

    End Try
  End Sub

  ''' <summary>
  ''' Runs the backup and then the download on the UI thread, using the button caption as a progress
  ''' label between steps. The backup comes first so the XML copies hold the data as it stood before
  ''' the new version runs. On success Update stays disabled and Continue becomes an Exit button. On
  ''' failure both buttons are enabled again so the user can retry or leave.
  ''' </summary>
  Private Sub ButtonUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUpdate.Click

    Try
    ' Both buttons are disabled before the first DoEvents call. DoEvents processes queued input,
    ' so without this a second click could start another update or close the form mid-run.
    ButtonUpdate.Enabled = False
    ButtonContinue.Enabled = False
    ' Shown before the long work starts, because the exports and the download block the message
    ' loop and the window stops repainting between DoEvents calls.
    MessageBox.Show("It is normal for BelmeNia to appear to hang during the update process." & vbCrLf _
    & "Please be patient while the files are downloaded.", _
    My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)

    ButtonUpdate.Text = "Backing Up Database..."
    ' Lets the new caption paint before the blocking export calls begin. Without it the old
    ' caption would stay on screen until the handler returns.
    Application.DoEvents()
    ' Backup the database before running the update
      Call ExportMySettings(False, False)
    ' Each table exporter traps its own exceptions and reports them through ShowEx, so a table
    ' that fails to export does not stop this sequence. The download below still runs even if some
    ' backup files were not written.
    Call Export_AllData()

    ButtonUpdate.Text = "Downloading..."
    ' Same repaint step as above, so "Downloading..." is visible while the synchronous download
    ' holds the thread.
    Application.DoEvents()
    'Run the download here
    DownloadUpdate()

    ButtonUpdate.Text = "Download Complete"
    Application.DoEvents()
    ' Set only here, after DownloadUpdate has returned. If the download throws, control jumps to
    ' the Catch and the flag stays False.
    updated = True

    MessageBox.Show("BelmeNia has been updated. You must restart the program to apply the update.", _
      My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)

    ' Changing the caption switches ButtonContinue_Click to its silent-close branch, since the
    ' update has already been applied and the reminder no longer fits.
    ButtonContinue.Text = "E&xit"
    ButtonContinue.Enabled = True

    Catch ex As Exception
      ' On failure the caption keeps the last stage reached, for example "Downloading...", which
      ' shows where the run stopped. Both buttons are enabled again so the update can be retried
      ' from the start, backup included.
      Call ShowEx(ex, False, Nothing)
      ButtonUpdate.Enabled = True
      ButtonContinue.Enabled = True
    End Try

  End Sub

  ''' <summary>
  ''' The ClickOnce download, on its own so that a runtime without ClickOnce (Mono's
  ''' System.Deployment holds no ApplicationDeployment) fails here, inside the caller's Try, rather
  ''' than before the backup runs.
  ''' </summary>
  Private Sub DownloadUpdate()
    ' Update is synchronous and blocks the UI thread until the new version has downloaded, which
    ' is the hang the click handler warns about. Reading My.Application.Deployment also throws
    ' when the running copy was not installed through ClickOnce, and that exception likewise
    ' reaches the caller's Catch.
    My.Application.Deployment.Update()
  End Sub

  ''' <summary>
  ''' Both sync forms are created before the Try so the Finally can dispose them whatever happens.
  ''' Only the one matching My.Settings.InterfaceType is shown; the other is disposed without ever
  ''' appearing.
  ''' </summary>
  Private Sub ButtonUploadTickets_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUploadTickets.Click

    Dim as400 As New iSeriesSynch
    Dim agrisys As New AgrisSynch
    Try

      ' Only the exact string "iSeries" selects the iSeriesSynch dialog. Any other value,
      ' including an empty setting, falls through to AgrisSynch.
      If My.Settings.InterfaceType = "iSeries" Then
        as400.ShowDialog()
      Else
        agrisys.ShowDialog()
      End If

    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      ' Forms shown with ShowDialog are hidden rather than disposed when they close, so both are
      ' disposed here explicitly.
      as400.Dispose()
      agrisys.Dispose()
    End Try
  End Sub

  Private Sub UpdateAvailable_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Try
      ' Sets the shared UpdateShown flag as soon as the form loads, whether or not the user goes
      ' on to update.
      UpdateShown = True
      ' Version.ToString yields all four components, in the form major.minor.build.revision.
      LabelVersion.Text = "Installed Version " & My.Application.Info.Version.ToString
      ' Assigning Url only starts an asynchronous navigation. A page that fails to load shows
      ' inside the browser control and never reaches this Catch; only a malformed address throws
      ' here.
      WebBrowser.Url = New Uri("http://updates.example/BelmeNia/build_detail.htm")
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    End Try
  End Sub

#Region "ExportData"

  ''' <summary>
  ''' Writes one XML file per table into the user's temp folder, calling the exporters one after
  ''' another in alphabetical order. The exporters share no state and each catches its own errors,
  ''' so their order does not affect the result and one failure does not skip the rest. A new table
  ''' is backed up only if its exporter is added to this list.
  ''' </summary>
  Private Sub Export_AllData()
    Call ExportAccountDetail()
    Call ExportAccountExempt()
    Call ExportAccountMaster()
    Call ExportApplianceMaster()
    Call ExportBlendDetail()
    Call ExportBlendMaster()
    Call ExportBulkTanks()
    Call ExportCODCodes()
    Call ExportCompanyInfo()
    Call ExportContractMaster()
    Call ExportCropMaster()
    Call ExportDiscountCodes()
    Call ExportDiscountLines()
    Call ExportFarmMaster()
    Call ExportFieldCrops()
    Call ExportFieldImages()
    Call ExportFieldMaster()
    Call ExportFinalFactor()
    Call ExportFormulaDerived()
    Call ExportFormulaDetail()
    Call ExportFormulaMaster()
    Call ExportFuelCalls()
    Call ExportFuelTruck()
    Call ExportInventoryBalance()
    Call ExportInventoryBlends()
    Call ExportInventoryReceived()
    Call ExportInvoiceDetail()
    Call ExportInvoiceHeader()
    Call ExportInvoiceSplits()
    Call ExportItemBalance()
    Call ExportItemHazard()
    Call ExportItemMaster()
    Call ExportItemSource()
    Call ExportMachines()
    Call ExportManureDetail()
    Call ExportManureMaster()
    Call ExportOperators()
    Call ExportPayTypes()
    Call ExportPlanDetail()
    Call ExportPlanMaster()
    Call ExportPLevelItem()
    Call ExportPLevelMaster()
    Call ExportPPE()
    Call ExportPriceCodes()
    Call ExportSoilTests()
    Call ExportSplitsDetail()
    Call ExportSplitsMaster()
    Call ExportStarterMaster()
    Call ExportStateMaster()
    Call ExportStatementCycles()
    Call ExportTankAppliances()
    Call ExportTankMaster()
    Call ExportTaxCodes()
    Call ExportTermCodes()
    Call ExportTranCodes()
    Call ExportTranTypes()
    Call ExportTruckInspection()
    Call ExportUnitConversion()
    Call ExportUnitMaster()
  End Sub

  ''' <summary>
  ''' Template for every exporter below. It reads the whole table through its generated TableAdapter
  ''' into a typed DataTable, then writes it to a file named after the table in the temp folder. The
  ''' file is overwritten on each run, so the folder holds only the latest backup of each table. Any
  ''' exception is reported through ShowEx and swallowed, which keeps Export_AllData moving. The
  ''' Finally releases the adapter, the table and the writer on both paths.
  ''' </summary>
  Private Sub ExportAccountDetail()

    Dim T1 As New BelmeNia.dataTableAdapters.account_detailTableAdapter
    Dim DT1 As New DataTable
    Dim xw As XmlWriter
    ' SpecialDirectories.Temp is the current user's temp folder, so backups made under different
    ' user accounts land in different places.
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      ' A Nothing encoding makes XmlTextWriter write UTF-8 and leave the encoding attribute out of
      ' the declaration. The constructor creates the file or truncates an existing one, and the
      ' forward slash in the path is accepted as a separator by the file APIs.
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "account_detail.xml"), Nothing)
      DT1 = New data.account_detailDataTable
      ' Fill loads every row into memory before any XML is written, so memory use grows with the
      ' table's size. If Fill throws, the file has already been created but stays empty, since
      ' nothing has been written to it yet.
      T1.Fill(DT1)
      With xw
        ' WriteStartDocument emits the XML declaration first; WriteXml then writes the table's
        ' elements beneath it.
        .WriteStartDocument()
      End With
      ' True picks the overload that also writes rows of descendant tables related to this one,
      ' not only this table's own rows.
      DT1.WriteXml(xw, True)
      With xw
        ' WriteEndDocument closes any elements still open, and Close flushes buffered output to
        ' disk. Without the Close, the buffered tail of the document could be missing from the
        ' file.
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      T1.Dispose()
      DT1.Dispose()
      ' Closes the writer when an exception skipped the Close inside the Try, so the file handle
      ' is released and the next run can overwrite the file. xw is still Nothing here only when
      ' the XmlTextWriter constructor itself threw.
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Copies the ExportAccountDetail steps for account_exempt. The adapter type, the typed table and
  ''' the file name all share that name, so backing up a new table means copying this method and
  ''' changing all three together.
  ''' </summary>
  Private Sub ExportAccountExempt()

    Dim t1 As New BelmeNia.dataTableAdapters.account_exemptTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "account_exempt.xml"), Nothing)
      dt1 = New data.account_exemptDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes account_master.xml by the same steps. A failure here is reported and Export_AllData
  ''' goes on to ExportApplianceMaster.
  ''' </summary>
  Private Sub ExportAccountMaster()

    Dim t1 As New BelmeNia.dataTableAdapters.account_masterTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "account_master.xml"), Nothing)
      dt1 = New data.account_masterDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes appliance_master.xml by the same steps. On failure Export_AllData continues with
  ''' ExportBlendDetail.
  ''' </summary>
  Private Sub ExportApplianceMaster()

    Dim t1 As New BelmeNia.dataTableAdapters.appliance_masterTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "appliance_master.xml"), Nothing)
      dt1 = New data.appliance_masterDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes blend_detail.xml by the same steps. Its master rows are exported separately by
  ''' ExportBlendMaster, the next call in Export_AllData.
  ''' </summary>
  Private Sub ExportBlendDetail()

    Dim t1 As New BelmeNia.dataTableAdapters.blend_detailTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "blend_detail.xml"), Nothing)
      dt1 = New data.blend_detailDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes blend_master.xml by the same steps. On failure Export_AllData continues with
  ''' ExportBulkTanks.
  ''' </summary>
  Private Sub ExportBlendMaster()

    Dim t1 As New BelmeNia.dataTableAdapters.blend_masterTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "blend_master.xml"), Nothing)
      dt1 = New data.blend_masterDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes bulk_tanks.xml by the same steps. On failure Export_AllData continues with
  ''' ExportCODCodes.
  ''' </summary>
  Private Sub ExportBulkTanks()

    Dim t1 As New BelmeNia.dataTableAdapters.bulk_tanksTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "bulk_tanks.xml"), Nothing)
      dt1 = New data.bulk_tanksDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes cod_codes.xml by the same steps. The file name follows the adapter's lower-case table
  ''' name rather than the method name.
  ''' </summary>
  Private Sub ExportCODCodes()

    Dim t1 As New BelmeNia.dataTableAdapters.cod_codesTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "cod_codes.xml"), Nothing)
      dt1 = New data.cod_codesDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes company_info.xml by the same steps. On failure Export_AllData continues with
  ''' ExportContractMaster.
  ''' </summary>
  Private Sub ExportCompanyInfo()

    Dim t1 As New BelmeNia.dataTableAdapters.company_infoTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "company_info.xml"), Nothing)
      dt1 = New data.company_infoDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes contract_master.xml by the same steps. On failure Export_AllData continues with
  ''' ExportCropMaster.
  ''' </summary>
  Private Sub ExportContractMaster()

    Dim t1 As New BelmeNia.dataTableAdapters.contract_masterTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "contract_master.xml"), Nothing)
      dt1 = New data.contract_masterDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes crop_master.xml by the same steps. On failure Export_AllData continues with
  ''' ExportDiscountCodes.
  ''' </summary>
  Private Sub ExportCropMaster()

    Dim t1 As New BelmeNia.dataTableAdapters.crop_masterTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "crop_master.xml"), Nothing)
      dt1 = New data.crop_masterDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes discount_codes.xml by the same steps. On failure Export_AllData continues with
  ''' ExportDiscountLines.
  ''' </summary>
  Private Sub ExportDiscountCodes()

    Dim t1 As New BelmeNia.dataTableAdapters.discount_codesTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "discount_codes.xml"), Nothing)
      dt1 = New data.discount_codesDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes discount_lines.xml by the same steps. It runs independently of ExportDiscountCodes, so
  ''' one of the pair can exist in the temp folder without the other.
  ''' </summary>
  Private Sub ExportDiscountLines()

    Dim t1 As New BelmeNia.dataTableAdapters.discount_linesTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "discount_lines.xml"), Nothing)
      dt1 = New data.discount_linesDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes farm_master.xml by the same steps. On failure Export_AllData continues with
  ''' ExportFieldCrops.
  ''' </summary>
  Private Sub ExportFarmMaster()
    Dim t1 As New BelmeNia.dataTableAdapters.farm_masterTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "farm_master.xml"), Nothing)
      dt1 = New data.farm_masterDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes field_crops.xml by the same steps. On failure Export_AllData continues with
  ''' ExportFieldImages.
  ''' </summary>
  Private Sub ExportFieldCrops()

    Dim t1 As New BelmeNia.dataTableAdapters.field_cropsTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "field_crops.xml"), Nothing)
      dt1 = New data.field_cropsDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes field_images.xml by the same steps. Like every exporter it holds the whole table in
  ''' memory during Fill, so this table's size sets the memory peak of its step.
  ''' </summary>
  Private Sub ExportFieldImages()

    Dim t1 As New BelmeNia.dataTableAdapters.field_imagesTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "field_images.xml"), Nothing)
      dt1 = New data.field_imagesDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes field_master.xml by the same steps. On failure Export_AllData continues with
  ''' ExportFinalFactor.
  ''' </summary>
  Private Sub ExportFieldMaster()

    Dim t1 As New BelmeNia.dataTableAdapters.field_masterTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "field_master.xml"), Nothing)
      dt1 = New data.field_masterDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes final_factor.xml by the same steps. On failure Export_AllData continues with
  ''' ExportFormulaDerived.
  ''' </summary>
  Private Sub ExportFinalFactor()

    Dim t1 As New BelmeNia.dataTableAdapters.final_factorTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "final_factor.xml"), Nothing)
      dt1 = New data.final_factorDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes formula_derived.xml by the same steps. On failure Export_AllData continues with
  ''' ExportFormulaDetail.
  ''' </summary>
  Private Sub ExportFormulaDerived()

    Dim t1 As New BelmeNia.dataTableAdapters.formula_derivedTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "formula_derived.xml"), Nothing)
      dt1 = New data.formula_derivedDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes formula_detail.xml by the same steps. On failure Export_AllData continues with
  ''' ExportFormulaMaster.
  ''' </summary>
  Private Sub ExportFormulaDetail()

    Dim t1 As New BelmeNia.dataTableAdapters.formula_detailTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "formula_detail.xml"), Nothing)
      dt1 = New data.formula_detailDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes formula_master.xml by the same steps. On failure Export_AllData continues with
  ''' ExportFuelCalls.
  ''' </summary>
  Private Sub ExportFormulaMaster()

    Dim t1 As New BelmeNia.dataTableAdapters.formula_masterTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "formula_master.xml"), Nothing)
      dt1 = New data.formula_masterDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes fuel_calls.xml by the same steps. On failure Export_AllData continues with
  ''' ExportFuelTruck.
  ''' </summary>
  Private Sub ExportFuelCalls()

    Dim t1 As New BelmeNia.dataTableAdapters.fuel_callsTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "fuel_calls.xml"), Nothing)
      dt1 = New data.fuel_callsDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes fuel_truck.xml by the same steps. On failure Export_AllData continues with
  ''' ExportInventoryBalance.
  ''' </summary>
  Private Sub ExportFuelTruck()

    Dim t1 As New BelmeNia.dataTableAdapters.fuel_truckTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "fuel_truck.xml"), Nothing)
      dt1 = New data.fuel_truckDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes inventory_balance.xml by the same steps. On failure Export_AllData continues with
  ''' ExportInventoryBlends.
  ''' </summary>
  Private Sub ExportInventoryBalance()

    Dim t1 As New BelmeNia.dataTableAdapters.inventory_balanceTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "inventory_balance.xml"), Nothing)
      dt1 = New data.inventory_balanceDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes inventory_blends.xml by the same steps. On failure Export_AllData continues with
  ''' ExportInventoryReceived.
  ''' </summary>
  Private Sub ExportInventoryBlends()

    Dim t1 As New BelmeNia.dataTableAdapters.inventory_blendsTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "inventory_blends.xml"), Nothing)
      dt1 = New data.inventory_blendsDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes inventory_received.xml by the same steps. On failure Export_AllData continues with
  ''' ExportInvoiceDetail.
  ''' </summary>
  Private Sub ExportInventoryReceived()

    Dim t1 As New BelmeNia.dataTableAdapters.inventory_receivedTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "inventory_received.xml"), Nothing)
      dt1 = New data.inventory_receivedDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes invoice_detail.xml by the same steps. Header, detail and split rows go to three
  ''' separate files, each read in its own Fill, so they are not captured as one consistent
  ''' snapshot.
  ''' </summary>
  Private Sub ExportInvoiceDetail()

    Dim t1 As New BelmeNia.dataTableAdapters.invoice_detailTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "invoice_detail.xml"), Nothing)
      dt1 = New data.invoice_detailDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes invoice_header.xml by the same steps. On failure Export_AllData continues with
  ''' ExportInvoiceSplits.
  ''' </summary>
  Private Sub ExportInvoiceHeader()

    Dim t1 As New BelmeNia.dataTableAdapters.invoice_headerTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "invoice_header.xml"), Nothing)
      dt1 = New data.invoice_headerDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes invoice_splits.xml by the same steps. On failure Export_AllData continues with
  ''' ExportItemBalance.
  ''' </summary>
  Private Sub ExportInvoiceSplits()

    Dim t1 As New BelmeNia.dataTableAdapters.invoice_splitsTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "invoice_splits.xml"), Nothing)
      dt1 = New data.invoice_splitsDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes item_balance.xml by the same steps. On failure Export_AllData continues with
  ''' ExportItemHazard.
  ''' </summary>
  Private Sub ExportItemBalance()

    Dim t1 As New BelmeNia.dataTableAdapters.item_balanceTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "item_balance.xml"), Nothing)
      dt1 = New data.item_balanceDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes item_hazard.xml by the same steps. On failure Export_AllData continues with
  ''' ExportItemMaster.
  ''' </summary>
  Private Sub ExportItemHazard()

    Dim t1 As New BelmeNia.dataTableAdapters.item_hazardTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "item_hazard.xml"), Nothing)
      dt1 = New data.item_hazardDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes item_master.xml by the same steps. On failure Export_AllData continues with
  ''' ExportItemSource.
  ''' </summary>
  Private Sub ExportItemMaster()

    Dim t1 As New BelmeNia.dataTableAdapters.item_masterTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "item_master.xml"), Nothing)
      dt1 = New data.item_masterDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes item_source.xml by the same steps. On failure Export_AllData continues with
  ''' ExportMachines.
  ''' </summary>
  Private Sub ExportItemSource()

    Dim t1 As New BelmeNia.dataTableAdapters.item_sourceTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "item_source.xml"), Nothing)
      dt1 = New data.item_sourceDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes machines.xml by the same steps. On failure Export_AllData continues with
  ''' ExportManureDetail.
  ''' </summary>
  Private Sub ExportMachines()

    Dim t1 As New BelmeNia.dataTableAdapters.machinesTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "machines.xml"), Nothing)
      dt1 = New data.machinesDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes manure_detail.xml by the same steps. On failure Export_AllData continues with
  ''' ExportManureMaster.
  ''' </summary>
  Private Sub ExportManureDetail()

    Dim t1 As New BelmeNia.dataTableAdapters.manure_detailTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "manure_detail.xml"), Nothing)
      dt1 = New data.manure_detailDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes manure_master.xml by the same steps. On failure Export_AllData continues with
  ''' ExportOperators.
  ''' </summary>
  Private Sub ExportManureMaster()

    Dim t1 As New BelmeNia.dataTableAdapters.manure_masterTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "manure_master.xml"), Nothing)
      dt1 = New data.manure_masterDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes operators.xml by the same steps. On failure Export_AllData continues with
  ''' ExportPayTypes.
  ''' </summary>
  Private Sub ExportOperators()

    Dim t1 As New BelmeNia.dataTableAdapters.operatorsTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "operators.xml"), Nothing)
      dt1 = New data.operatorsDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes pay_types.xml by the same steps. On failure Export_AllData continues with
  ''' ExportPlanDetail.
  ''' </summary>
  Private Sub ExportPayTypes()

    Dim t1 As New BelmeNia.dataTableAdapters.pay_typesTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "pay_types.xml"), Nothing)
      dt1 = New data.pay_typesDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes plan_detail.xml by the same steps. On failure Export_AllData continues with
  ''' ExportPlanMaster.
  ''' </summary>
  Private Sub ExportPlanDetail()

    Dim t1 As New BelmeNia.dataTableAdapters.plan_detailTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "plan_detail.xml"), Nothing)
      dt1 = New data.plan_detailDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes plan_master.xml by the same steps. On failure Export_AllData continues with
  ''' ExportPLevelItem.
  ''' </summary>
  Private Sub ExportPlanMaster()

    Dim t1 As New BelmeNia.dataTableAdapters.plan_masterTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "plan_master.xml"), Nothing)
      dt1 = New data.plan_masterDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes plevel_item.xml by the same steps. The file name is all lower case even though the
  ''' method name capitalises the L.
  ''' </summary>
  Private Sub ExportPLevelItem()

    Dim t1 As New BelmeNia.dataTableAdapters.plevel_itemTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "plevel_item.xml"), Nothing)
      dt1 = New data.plevel_itemDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes plevel_master.xml by the same steps. On failure Export_AllData continues with
  ''' ExportPPE.
  ''' </summary>
  Private Sub ExportPLevelMaster()

    Dim t1 As New BelmeNia.dataTableAdapters.plevel_masterTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "plevel_master.xml"), Nothing)
      dt1 = New data.plevel_masterDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Unlike its siblings, the method name and the table differ: it reads through
  ''' ppe_masterTableAdapter and writes ppe_master.xml. Anyone searching for the backup file by
  ''' method name will not find it.
  ''' </summary>
  Private Sub ExportPPE()

    Dim t1 As New BelmeNia.dataTableAdapters.ppe_masterTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "ppe_master.xml"), Nothing)
      dt1 = New data.ppe_masterDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes price_codes.xml by the same steps. On failure Export_AllData continues with
  ''' ExportSoilTests.
  ''' </summary>
  Private Sub ExportPriceCodes()

    Dim t1 As New BelmeNia.dataTableAdapters.price_codesTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "price_codes.xml"), Nothing)
      dt1 = New data.price_codesDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes soil_tests.xml by the same steps. On failure Export_AllData continues with
  ''' ExportSplitsDetail.
  ''' </summary>
  Private Sub ExportSoilTests()

    Dim t1 As New BelmeNia.dataTableAdapters.soil_testsTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "soil_tests.xml"), Nothing)
      dt1 = New data.soil_testsDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes splits_detail.xml by the same steps. On failure Export_AllData continues with
  ''' ExportSplitsMaster.
  ''' </summary>
  Private Sub ExportSplitsDetail()

    Dim t1 As New BelmeNia.dataTableAdapters.splits_detailTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "splits_detail.xml"), Nothing)
      dt1 = New data.splits_detailDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes splits_master.xml by the same steps. On failure Export_AllData continues with
  ''' ExportStarterMaster.
  ''' </summary>
  Private Sub ExportSplitsMaster()

    Dim t1 As New BelmeNia.dataTableAdapters.splits_masterTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "splits_master.xml"), Nothing)
      dt1 = New data.splits_masterDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes starter_master.xml by the same steps. On failure Export_AllData continues with
  ''' ExportStateMaster.
  ''' </summary>
  Private Sub ExportStarterMaster()

    Dim t1 As New BelmeNia.dataTableAdapters.starter_masterTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "starter_master.xml"), Nothing)
      dt1 = New data.starter_masterDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes state_master.xml by the same steps. On failure Export_AllData continues with
  ''' ExportStatementCycles.
  ''' </summary>
  Private Sub ExportStateMaster()

    Dim t1 As New BelmeNia.dataTableAdapters.state_masterTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "state_master.xml"), Nothing)
      dt1 = New data.state_masterDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes statement_cycles.xml by the same steps. On failure Export_AllData continues with
  ''' ExportTankAppliances.
  ''' </summary>
  Private Sub ExportStatementCycles()

    Dim t1 As New BelmeNia.dataTableAdapters.statement_cyclesTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "statement_cycles.xml"), Nothing)
      dt1 = New data.statement_cyclesDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes tank_appliances.xml by the same steps. On failure Export_AllData continues with
  ''' ExportTankMaster.
  ''' </summary>
  Private Sub ExportTankAppliances()

    Dim t1 As New BelmeNia.dataTableAdapters.tank_appliancesTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "tank_appliances.xml"), Nothing)
      dt1 = New data.tank_appliancesDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes tank_master.xml by the same steps. On failure Export_AllData continues with
  ''' ExportTaxCodes.
  ''' </summary>
  Private Sub ExportTankMaster()

    Dim t1 As New BelmeNia.dataTableAdapters.tank_masterTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "tank_master.xml"), Nothing)
      dt1 = New data.tank_masterDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes tax_codes.xml by the same steps. On failure Export_AllData continues with
  ''' ExportTermCodes.
  ''' </summary>
  Private Sub ExportTaxCodes()

    Dim t1 As New BelmeNia.dataTableAdapters.tax_codesTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "tax_codes.xml"), Nothing)
      dt1 = New data.tax_codesDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes term_codes.xml by the same steps. On failure Export_AllData continues with
  ''' ExportTranCodes.
  ''' </summary>
  Private Sub ExportTermCodes()

    Dim t1 As New BelmeNia.dataTableAdapters.term_codesTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "term_codes.xml"), Nothing)
      dt1 = New data.term_codesDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes tran_codes.xml by the same steps. On failure Export_AllData continues with
  ''' ExportTranTypes.
  ''' </summary>
  Private Sub ExportTranCodes()

    Dim t1 As New BelmeNia.dataTableAdapters.tran_codesTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "tran_codes.xml"), Nothing)
      dt1 = New data.tran_codesDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes tran_types.xml by the same steps. On failure Export_AllData continues with
  ''' ExportTruckInspection.
  ''' </summary>
  Private Sub ExportTranTypes()

    Dim t1 As New BelmeNia.dataTableAdapters.tran_typesTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "tran_types.xml"), Nothing)
      dt1 = New data.tran_typesDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes truck_inspection.xml by the same steps. On failure Export_AllData continues with
  ''' ExportUnitConversion.
  ''' </summary>
  Private Sub ExportTruckInspection()

    Dim t1 As New BelmeNia.dataTableAdapters.truck_inspectionTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "truck_inspection.xml"), Nothing)
      dt1 = New data.truck_inspectionDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes unit_conversion.xml by the same steps. On failure Export_AllData continues with
  ''' ExportUnitMaster.
  ''' </summary>
  Private Sub ExportUnitConversion()

    Dim t1 As New BelmeNia.dataTableAdapters.unit_conversionTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "unit_conversion.xml"), Nothing)
      dt1 = New data.unit_conversionDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Writes unit_master.xml by the same steps and is the last call in Export_AllData. Once it
  ''' returns, whether it succeeded or reported an error, ButtonUpdate_Click moves on to the
  ''' download.
  ''' </summary>
  Private Sub ExportUnitMaster()

    Dim t1 As New BelmeNia.dataTableAdapters.unit_masterTableAdapter
    Dim dt1 As New DataTable
    Dim xw As XmlWriter
    Dim tmp As String = My.Computer.FileSystem.SpecialDirectories.Temp
    Try
      xw = New XmlTextWriter(String.Format("{0}/{1}", tmp, "unit_master.xml"), Nothing)
      dt1 = New data.unit_masterDataTable
      t1.Fill(dt1)
      With xw
        .WriteStartDocument()
      End With
      dt1.WriteXml(xw, True)
      With xw
        .WriteEndDocument()
        .Close()
      End With
    Catch ex As Exception
      Call ShowEx(ex, False, Nothing)
    Finally
      t1.Dispose()
      dt1.Dispose()
      If xw IsNot Nothing Then xw.Close()
      xw = Nothing
      tmp = Nothing
    End Try
  End Sub
#End Region

End Class
