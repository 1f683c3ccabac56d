' A settings dialog for agronomy options: blending, printing, batch sizes and the folders and
' locations used by several equipment interfaces, all held in My.Settings. On Load, LoadSettings
' copies each stored value into its control, and the checkbox handlers enable or disable the text
' boxes that depend on them. Each numeric text box has a Validated handler that sets or clears an
' ErrorProvider message on it. OK calls SaveSettings, which forces those handlers to run and
' refuses to save while any message is set. Otherwise it writes every control back, persists with
' My.Settings.Save and closes the dialog with OK; Cancel closes without saving.
Imports System.IO
Imports System.Net
Imports System.Text

Public Class AgronomySettings

    Dim Err As Helpers.ErrorWriter
    Dim Settings As Helpers.Settings
    Dim ProcLog As Helpers.ProcessLog

    ''' <summary>
    ''' The caller hands in the shared helper objects through these write-only setters before
    ''' showing the form, and they are only stored in the private fields above.
    ''' </summary>
    Public WriteOnly Property ErrorWriter() As Helpers.ErrorWriter
        Set(value As Helpers.ErrorWriter)
            Err = value
        End Set
    End Property

    Public WriteOnly Property MySettings() As Helpers.Settings
        Set(value As Helpers.Settings)
            Settings = value
        End Set
    End Property

    Public WriteOnly Property ProcessLog() As Helpers.ProcessLog
        Set(value As Helpers.ProcessLog)
            ProcLog = value
        End Set
    End Property

    Dim crypt As New RijSimple

    ''' <summary>
    ''' Opens window
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub AgronomySettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Runs once when the form is first shown, so the controls hold the stored settings before
        ' the user can edit anything.
        LoadSettings()
    End Sub

    ''' <summary>
    ''' Close window
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        ' On a modal form, setting DialogResult closes the dialog, and because nothing is written
        ' to My.Settings the stored values stay as they were.
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub ButtonBrowseFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBrowseFolder.Click
        Try
            ' The one FolderBrowserDialog (fbd) serves every Browse button, and it keeps
            ' SelectedPath between showings, so each browse opens at whichever folder was picked
            ' last on any button.
            If fbd.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Only an OK result changes the text box, so cancelling the picker leaves the
                ' typed path as it was.
                TextFileShare.Text = fbd.SelectedPath
            End If
        Catch ex As Exception
            'any error will be most probably a lack of permission to get to that drive, so we can ignore
        End Try
    End Sub

    Private Sub ButtonBrowseJungeFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBrowseJungeFolder.Click
        Try
            ' Same pattern as the file share browse: the shared dialog fills this box only on OK,
            ' and exceptions are swallowed.
            If fbd.ShowDialog = Windows.Forms.DialogResult.OK Then
                TextJungeFolder.Text = fbd.SelectedPath
            End If
        Catch ex As Exception
            'any error will be most probably a lack of permission to get to that drive, so we can ignore
        End Try
    End Sub

    Private Sub ButtonBrowseKahlerFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBrowseKahlerFolder.Click
        Try
            ' Same pattern as the other Browse buttons, writing the picked folder into the Kahler
            ' folder box.
            If fbd.ShowDialog = Windows.Forms.DialogResult.OK Then
                TextKahlerFolder.Text = fbd.SelectedPath
            End If
        Catch ex As Exception
            'any error will be most probably a lack of permission to get to that drive, so we can ignore
        End Try
    End Sub

    Private Sub ButtonBrowseMurrayFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBrowseMurrayFolder.Click
        Try
            ' Same pattern as the other Browse buttons, for the dry Murray folder.
            If fbd.ShowDialog = Windows.Forms.DialogResult.OK Then
                TextMurrayFolder.Text = fbd.SelectedPath
            End If
        Catch ex As Exception
            'any error will be most probably a lack of permission to get to that drive, so we can ignore
        End Try
    End Sub

    Private Sub ButtonBrowseMurrayFolderLiquid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBrowseMurrayFolderLiquid.Click
        Try
            ' Same pattern as the other Browse buttons, for the Murray liquid folder, which is
            ' stored separately from the dry one.
            If fbd.ShowDialog = Windows.Forms.DialogResult.OK Then
                TextMurrayFolderLiquid.Text = fbd.SelectedPath
            End If
        Catch ex As Exception
            'any error will be most probably a lack of permission to get to that drive, so we can ignore
        End Try
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        ' The dialog closes only if SaveSettings finds no validation errors and sets DialogResult
        ' itself; otherwise the form stays open with the error icons showing.
        SaveSettings()
    End Sub

    Private Sub CheckBlend_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBlend.CheckedChanged
        ' The blend copy count is editable only while blend printing is on, and SaveSettings keeps
        ' the stored copy count when this box is disabled. Because this handler also runs when
        ' LoadSettings assigns Checked and the value changes, the box's state follows the loaded
        ' setting.
        TextBlendCopy.Enabled = CheckBlend.Checked
    End Sub

    Private Sub CheckNoPrintFarmField_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckNoPrintFarmField.CheckedChanged
        ' The two options exclude each other in the UI: suppressing the farm/field header greys
        ' out printing the farm/field ID, but the ID checkbox's value is still saved as it stands.
        CheckPrintFarmFieldID.Enabled = Not (CheckNoPrintFarmField.Checked)
    End Sub

    Private Sub CheckRanco_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckRanco.CheckedChanged
        ' Both limits depend on the same checkbox, and SaveSettings keeps the stored RPM and PPM
        ' values when these boxes are disabled.
        TextMaxPPM.Enabled = CheckRanco.Checked
        TextMaxRPM.Enabled = CheckRanco.Checked
    End Sub

    Private Sub CheckShip_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckShip.CheckedChanged
        ' Same rule as blend copies: the ship copy count is editable and saved only while ship
        ' printing is checked.
        TextShipCopy.Enabled = CheckShip.Checked
    End Sub

    Private Sub CheckSpray_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckSpray.CheckedChanged
        ' Same rule as blend copies: the spray copy count is editable and saved only while spray
        ' printing is checked.
        TextSprayCopy.Enabled = CheckSpray.Checked
    End Sub

    Private Function TestFTP(ByVal uri) As Boolean
        Dim bln As Boolean = False
        Dim ftp As FtpWebRequest
        Try
            ftp = FtpWebRequest.Create(uri)
            ftp.Method = WebRequestMethods.Ftp.ListDirectory
            Using FtpAns As FtpWebResponse = ftp.GetResponse()
                Using s As IO.Stream = FtpAns.GetResponseStream()
                    Using s_read As New System.IO.StreamReader(s, Encoding.UTF8)
                        Dim Contents As String = s_read.ReadToEnd()
                    End Using
                End Using
            End Using
            bln = True
            MessageBox.Show("An FTP connection was successful.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            bln = False
            MessageBox.Show("A connection could not be made.  Please check your settings and try again." & vbCrLf & ex.ToString, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ftp = Nothing
        End Try
        Return bln
    End Function

    ''' <summary>
    ''' Load settings from App.Config
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadSettings()
        ' The control-to-setting mapping here must mirror SaveSettings. Combo boxes take the
        ' stored number as a SelectedIndex, so a stored value outside a combo's item range makes
        ' the assignment throw.
        With My.Settings
            ComboBlended.SelectedIndex = .BlendFormMethod
            ComboFormulaSeq.SelectedIndex = .BlendFormulaSeq
            CheckFormulaSort.Checked = .FormulaSort
            ComboChemRefType.SelectedIndex = .ChemRefType
            TextChemSDept.Text = .ChemSDept
            TextChemEDept.Text = .ChemEDept
            TextDefaultFormula.Text = .AgronomyDefaultFormula
            TextNextOrder.Text = .BlendNext
            TextMinOrder.Text = .BlendMin
            TextMaxOrder.Text = .BlendMax
            'prompt to print
            CheckBlend.Checked = .BlendPrintBlend
            ' Text boxes get the stored values through VB's implicit conversion, so numeric
            ' settings show as their plain string form; for example a stored 2 appears as "2".
            TextBlendCopy.Text = .BlendPrintBlendCopies
            CheckNoPrintGA.Checked = .BlendNoPrintGA
            CheckSpray.Checked = .BlendPrintSpray
            TextSprayCopy.Text = .BlendPrintSprayCopies
            CheckShip.Checked = .BlendPrintShip
            TextShipCopy.Text = .BlendPrintShipCopies
            CheckDualPrinters.Checked = .AgronomyDualPrinters
            CheckSWOBarcodes.Checked = .AgronomyPrintSWOBarcodes
            CheckShortSpray.Checked = .BlendShortSpray
            CheckNoRUCPrompt.Checked = .AgronomyNoRUCPrompt
            CheckPrintFarmFieldID.Checked = .BlendPrintFarmFieldID
            CheckNoPrintFarmField.Checked = .AgronomyNoPrintFarmFieldHeader
            CheckNoPrintApplicator.Checked = .AgronomyNoPrintBlendApplicator
            CheckDispatchManager.Checked = .BlendAllowDispatch
            CheckAllowCost.Checked = .AgronomyAllowCost
            CheckLowestCost.Checked = .AgronomyLowCostBLending
            CheckLiquidAsLBS.Checked = .AgronomyLiquidAsLBS
            CheckCustomSource.Checked = .AgronomyCustomSource
            CheckUnblendFertilizers.Checked = .AgronomyUnblendFertilizers
            CheckLiquidNoRound.Checked = .AgronomyLiquidNoRound
            CheckAllInvBlends.Checked = .AgronomyAllInvBlends
            TextEmergency.Text = .AgronomyEmergencyPhone
            TextEmergencyContract.Text = .AgronomyEmergencyContrct
            ComboRound.SelectedIndex = .BatchRndInc
            CheckNoRound.Checked = .BlendNoRound
            'batch size
            TextBatchSize.Text = .BatchSize
            TextBatchGal.Text = .BatchGals
            ComboBatchType.SelectedIndex = .BatchEorP
            CheckRanco.Checked = .BlendRanco
            TextMaxRPM.Text = .BlendRancoRPM
            TextMaxPPM.Text = .BlendRancoPPM
            TextFileShare.Text = .AgronomyFileShare
            'interface to kahler
            CheckUseKahler.Checked = .KahlerInUse
            TextKahlerFolder.Text = .KahlerFolder
            TextKahlerOut.Text = .KahlerOGF
            TextKahlerIn.Text = .KahlerICF
            ' For a numeric setting, comparing with Nothing compares with zero, and SaveSettings
            ' writes 0 when the box isn't numeric. So a stored 0 leaves the box with its designer
            ' text rather than showing "0".
            If .KahlerLocation <> Nothing Then
                TextKahlerLoc.Text = .KahlerLocation
            End If
            CheckKahlerMonitorImport.Checked = .KahlerMonitorImport
            'interface to murray
            CheckUseMurray.Checked = .MurrayInUse
            TextMurrayFolder.Text = .MurrayFolder
            TextMurrayFolderLiquid.Text = .MurrayFolderLiquid
            ' Same zero-means-unset rule as the Kahler location.
            If .MurrayLocation <> Nothing Then
                TextMurrayLoc.Text = .MurrayLocation
            End If
            CheckMurrayMonitorImport.Checked = .MurrayMonitorImport
            'interface to junge
            CheckUseJunge.Checked = .JungeInUse
            TextJungeFolder.Text = .JungeFolder
            ' Same zero-means-unset rule as the Kahler location.
            If .JungeLocation <> Nothing Then
                TextJungeLoc.Text = .JungeLocation
            End If
            'interface to ag-logic
            CheckAgLogic.Checked = .AgLogicInUse
            ' Same zero-means-unset rule as the Kahler location.
            If .AgLogicLocation <> Nothing Then
                TextAgLogicLoc.Text = .AgLogicLocation
            End If
            TextALUsername.Text = .AgLogicUsername
            TextALPassword.Text = .AgLogicPassword
            TextALBaseURL.Text = .AgLogicBaseURL
        End With
    End Sub

    ''' <summary>
    ''' Save settings to App.Config
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SaveSettings()
        Dim ok As Boolean = True
        'validate fields that are supposed to be values
        ErrPro.Clear()
        ' Moving focus from box to box makes the box that loses focus raise Validated, so its
        ' handler sets or clears its error. The final focus on ButtonOK validates the last box,
        ' TextSprayCopy. Reordering these calls is harmless, but dropping one leaves that box
        ' unchecked unless the user had tabbed through it.
        TextBatchGal.Focus()
        TextBatchSize.Focus()
        TextBlendCopy.Focus()
        TextChemEDept.Focus()
        TextChemSDept.Focus()
        TextMaxOrder.Focus()
        TextMaxPPM.Focus()
        TextMaxRPM.Focus()
        TextMinOrder.Focus()
        TextNextOrder.Focus()
        TextShipCopy.Focus()
        TextSprayCopy.Focus()
        ButtonOK.Focus()
        With ErrPro
            ' GetError returns an empty string when no error is set, and VB's <> Nothing treats
            ' that as no error. Any non-empty message on any of the twelve boxes blocks the save.
            If .GetError(TextBatchGal) <> Nothing Or .GetError(TextBatchSize) <> Nothing Or .GetError(TextBlendCopy) <> Nothing Or .GetError(TextChemEDept) <> Nothing Or .GetError(TextChemSDept) <> Nothing Or .GetError(TextMaxOrder) <> Nothing Or .GetError(TextMaxPPM) <> Nothing Or .GetError(TextMaxRPM) <> Nothing Or .GetError(TextMinOrder) <> Nothing Or .GetError(TextNextOrder) <> Nothing Or .GetError(TextShipCopy) <> Nothing Or .GetError(TextSprayCopy) <> Nothing Then
                ok = False
            End If
        End With
        ' When ok is False nothing is written and DialogResult is not set, so the dialog stays
        ' open for correction.
        If ok Then
            With My.Settings
                ' Each combo's SelectedIndex is stored as is, and LoadSettings reads it back as
                ' the index; -1 (nothing selected) would be stored too.
                .BlendFormMethod = ComboBlended.SelectedIndex
                .BlendFormulaSeq = ComboFormulaSeq.SelectedIndex
                .FormulaSort = CheckFormulaSort.Checked
                .ChemRefType = ComboChemRefType.SelectedIndex
                .ChemSDept = TextChemSDept.Text
                .ChemEDept = TextChemEDept.Text
                ' The default formula box has no Validated handler, so it is checked here: numeric
                ' text such as "125" is stored through implicit conversion, and anything else,
                ' including an empty box, is stored as 0.
                If IsNumeric(TextDefaultFormula.Text) = True Then
                    .AgronomyDefaultFormula = TextDefaultFormula.Text
                Else
                    .AgronomyDefaultFormula = 0
                End If
                ' These order numbers were checked as numeric by their Validated handlers above,
                ' so the implicit conversion into the setting succeeds.
                .BlendNext = TextNextOrder.Text
                .BlendMin = TextMinOrder.Text
                .BlendMax = TextMaxOrder.Text
                'prompt to print
                .BlendPrintBlend = CheckBlend.Checked
                ' A disabled copy box means blend printing is off, so the previously stored copy
                ' count is kept rather than overwritten.
                If TextBlendCopy.Enabled = True Then
                    .BlendPrintBlendCopies = TextBlendCopy.Text
                End If
                .BlendNoPrintGA = CheckNoPrintGA.Checked
                .BlendPrintSpray = CheckSpray.Checked
                ' Same rule as blend copies: the stored spray copy count is updated only while the
                ' box is enabled.
                If TextSprayCopy.Enabled = True Then
                    .BlendPrintSprayCopies = TextSprayCopy.Text
                End If
                .BlendPrintShip = CheckShip.Checked
                ' Same rule as blend copies: the stored ship copy count is updated only while the
                ' box is enabled.
                If TextShipCopy.Enabled = True Then
                    .BlendPrintShipCopies = TextShipCopy.Text
                End If
                .AgronomyDualPrinters = CheckDualPrinters.Checked
                .AgronomyPrintSWOBarcodes = CheckSWOBarcodes.Checked
                .BlendShortSpray = CheckShortSpray.Checked
                .AgronomyNoRUCPrompt = CheckNoRUCPrompt.Checked
                .BlendPrintFarmFieldID = CheckPrintFarmFieldID.Checked
                .AgronomyNoPrintFarmFieldHeader = CheckNoPrintFarmField.Checked
                .AgronomyNoPrintBlendApplicator = CheckNoPrintApplicator.Checked
                .AgronomyAllowCost = CheckAllowCost.Checked
                .AgronomyLowCostBLending = CheckLowestCost.Checked
                .AgronomyLiquidAsLBS = CheckLiquidAsLBS.Checked
                .AgronomyCustomSource = CheckCustomSource.Checked
                .AgronomyUnblendFertilizers = CheckUnblendFertilizers.Checked
                .AgronomyLiquidNoRound = CheckLiquidNoRound.Checked
                .AgronomyAllInvBlends = CheckAllInvBlends.Checked
                .AgronomyEmergencyPhone = TextEmergency.Text
                .AgronomyEmergencyContrct = TextEmergencyContract.Text
                .BlendAllowDispatch = CheckDispatchManager.Checked
                .BatchRndInc = ComboRound.SelectedIndex
                .BlendNoRound = CheckNoRound.Checked
                'batch size
                .BatchSize = TextBatchSize.Text
                .BatchGals = TextBatchGal.Text
                .BatchEorP = ComboBatchType.SelectedIndex
                .BlendRanco = CheckRanco.Checked
                ' With the RPM/PPM checkbox cleared both boxes are disabled and their stored
                ' limits are left as they were.
                If TextMaxRPM.Enabled = True Then
                    .BlendRancoRPM = TextMaxRPM.Text
                End If
                If TextMaxPPM.Enabled = True Then
                    .BlendRancoPPM = TextMaxPPM.Text
                End If
                .AgronomyFileShare = TextFileShare.Text
                'interface to kahler
                .KahlerInUse = CheckUseKahler.Checked
                .KahlerFolder = TextKahlerFolder.Text
                .KahlerOGF = TextKahlerOut.Text
                .KahlerICF = TextKahlerIn.Text
                ' Interface locations are numeric settings: "3" is stored as 3, while blank or
                ' non-numeric text becomes 0, which LoadSettings then treats as unset.
                If IsNumeric(TextKahlerLoc.Text) = True Then
                    .KahlerLocation = TextKahlerLoc.Text
                Else
                    .KahlerLocation = 0
                End If
                .KahlerMonitorImport = CheckKahlerMonitorImport.Checked
                'interface to murray
                .MurrayInUse = CheckUseMurray.Checked
                .MurrayFolder = TextMurrayFolder.Text
                .MurrayFolderLiquid = TextMurrayFolderLiquid.Text
                ' Same numeric-or-zero rule as the Kahler location.
                If IsNumeric(TextMurrayLoc.Text) = True Then
                    .MurrayLocation = TextMurrayLoc.Text
                Else
                    .MurrayLocation = 0
                End If
                .MurrayMonitorImport = CheckMurrayMonitorImport.Checked
                'interface to junge
                .JungeInUse = CheckUseJunge.Checked
                .JungeFolder = TextJungeFolder.Text
                ' Same numeric-or-zero rule as the Kahler location.
                If IsNumeric(TextJungeLoc.Text) = True Then
                    .JungeLocation = TextJungeLoc.Text
                Else
                    .JungeLocation = 0
                End If
                'interface to ag-logic
                .AgLogicInUse = CheckAgLogic.Checked
                ' Same numeric-or-zero rule as the Kahler location.
                If IsNumeric(TextAgLogicLoc.Text) = True Then
                    .AgLogicLocation = TextAgLogicLoc.Text
                Else
                    .AgLogicLocation = 0
                End If
                .AgLogicBaseURL = TextALBaseURL.Text
                .AgLogicUsername = TextALUsername.Text
                .AgLogicPassword = TextALPassword.Text
            End With
            ' Without this call the new values would live only in memory for this run; Save
            ' persists them to the user's settings file.
            My.Settings.Save()
            ' On a modal form, setting DialogResult to OK closes it and returns OK to the caller;
            ' this happens only on the successful path.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub

    Private Sub TextBatchGal_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBatchGal.Validated
        ' The error is cleared first so that a corrected value removes the icon left from an
        ' earlier failed check.
        ErrPro.SetError(TextBatchGal, Nothing)
        ' IsNumeric accepts forms such as "12.5" or " 40 ", and rejects an empty box, so the field
        ' is effectively required.
        If Not IsNumeric(TextBatchGal.Text) Then
            ErrPro.SetError(TextBatchGal, "Batch size is required and mus be numeric.")
        End If
    End Sub

    Private Sub TextBatchSize_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBatchSize.Validated
        ErrPro.SetError(TextBatchSize, Nothing)
        If Not IsNumeric(TextBatchSize.Text) Then
            ErrPro.SetError(TextBatchSize, "Batch size is required and mus be numeric.")
        End If
    End Sub

    Private Sub TextBlendCopy_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBlendCopy.Validated
        ErrPro.SetError(TextBlendCopy, Nothing)
        ' Only an enabled box is checked. A disabled one can't hold an error and is reset to 1,
        ' but SaveSettings doesn't store it while disabled.
        If TextBlendCopy.Enabled = True Then
            If Not IsNumeric(TextBlendCopy.Text) Then
                ErrPro.SetError(TextBlendCopy, "Number of copies is required and mus be numeric.")
            End If
        Else
            ' Assigning the integer 1 to Text goes through VB's implicit conversion and shows "1".
            TextBlendCopy.Text = 1
        End If
    End Sub

    Private Sub TextChemEDept_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextChemEDept.Validated
        ErrPro.SetError(TextChemEDept, Nothing)
        ' Both chemical department bounds need a numeric value; nothing here checks that the start
        ' is at or below the end.
        If Not IsNumeric(TextChemEDept.Text) Then
            ErrPro.SetError(TextChemEDept, "Checmical range is required and must be numeric.")
        End If
    End Sub

    Private Sub TextChemSDept_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextChemSDept.Validated
        ErrPro.SetError(TextChemSDept, Nothing)
        ' Same numeric check as the end department, with the same message.
        If Not IsNumeric(TextChemSDept.Text) Then
            ErrPro.SetError(TextChemSDept, "Checmical range is required and must be numeric.")
        End If
    End Sub

    Private Sub TextMaxOrder_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextMaxOrder.Validated
        ErrPro.SetError(TextMaxOrder, Nothing)
        ' The max, min and next order boxes are each only checked for being numeric; their
        ' relative order is not enforced.
        If Not IsNumeric(TextMaxOrder.Text) Then
            ErrPro.SetError(TextMaxOrder, "Next order number is required and must be numeric.")
        End If
    End Sub

    Private Sub TextMaxPPM_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextMaxPPM.Validated
        ErrPro.SetError(TextMaxPPM, Nothing)
        ' Like the copy boxes, the PPM limit is checked only while enabled; when disabled it is
        ' reset to 0 and SaveSettings keeps the stored limit.
        If TextMaxPPM.Enabled = True Then
            If Not IsNumeric(TextMaxPPM.Text) Then
                ErrPro.SetError(TextMaxPPM, "Max PPM s is required and mus be numeric.")
            End If
        Else
            TextMaxPPM.Text = 0
        End If
    End Sub

    Private Sub TextMaxRPM_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextMaxRPM.Validated
        ErrPro.SetError(TextMaxRPM, Nothing)
        ' Same enabled-only check as Max PPM, resetting to 0 when disabled.
        If TextMaxRPM.Enabled = True Then
            If Not IsNumeric(TextMaxRPM.Text) Then
                ErrPro.SetError(TextMaxRPM, "Max RPM is required and mus be numeric.")
            End If
        Else
            TextMaxRPM.Text = 0
        End If
    End Sub

    Private Sub TextMinOrder_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextMinOrder.Validated
        ErrPro.SetError(TextMinOrder, Nothing)
        If Not IsNumeric(TextMinOrder.Text) Then
            ErrPro.SetError(TextMinOrder, "Next order number is required and must be numeric.")
        End If
    End Sub

    Private Sub TextNextOrder_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextNextOrder.Validated
        ErrPro.SetError(TextNextOrder, Nothing)
        If Not IsNumeric(TextNextOrder.Text) Then
            ErrPro.SetError(TextNextOrder, "Next order number is required and must be numeric.")
        End If
    End Sub

    Private Sub TextShipCopy_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextShipCopy.Validated
        ErrPro.SetError(TextShipCopy, Nothing)
        ' Same enabled-only check as blend copies, resetting to 1 when disabled.
        If TextShipCopy.Enabled = True Then
            If Not IsNumeric(TextShipCopy.Text) Then
                ErrPro.SetError(TextShipCopy, "Number of copies is required and mus be numeric.")
            End If
        Else
            TextShipCopy.Text = 1
        End If
    End Sub

    Private Sub TextSprayCopy_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextSprayCopy.Validated
        ErrPro.SetError(TextSprayCopy, Nothing)
        ' Same enabled-only check as blend copies, resetting to 1 when disabled.
        If TextSprayCopy.Enabled = True Then
            If Not IsNumeric(TextSprayCopy.Text) Then
                ErrPro.SetError(TextSprayCopy, "Number of copies is required and mus be numeric.")
            End If
        Else
            TextSprayCopy.Text = 1
        End If
    End Sub

    Private Sub ButtonInstall_Click(sender As Object, e As EventArgs) Handles ButtonInstall.Click
        ' The path is built from the folder the application runs from, so Barcode.exe must sit
        ' beside the main executable; the process is started and not waited on.
        Process.Start(String.Format("{0}\Barcode.exe", My.Application.Info.DirectoryPath))
    End Sub

End Class
