''' <summary>
''' Form for the Midcom settings in My.Settings. Load binds the comm-port and baud combo boxes to
''' data tables before copying the stored values into the controls. OK copies them back and closes
''' the form. Changing the interface shows or hides the options that apply to it, and the link tests
''' whether the chosen comm port can be used.
''' </summary>
Public Class SetupMidcom

    Private Comm As New Rs232

    ''' <summary>
    ''' Any conversion failure is shown and the form stays open. The buffer is converted first, so
    ''' an empty or non-numeric buffer leaves every setting unchanged.
    ''' </summary>
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Try

            With My.Settings

                .MidcomBuffer = CInt(TextMidcomBuffer.Text)
                ' A combo box with no selection gives Nothing as SelectedValue, and CInt(Nothing)
                ' is 0, so 0 is stored rather than an error being raised.
                .MidcomBaudRate = CInt(ComboMidcomBaud.SelectedValue)
                .MidcomCommPort = CInt(ComboMidcomComm.SelectedValue)
                ' The interface and quantity type are stored as the displayed text, so typed text
                ' that matches no list item is kept as it is.
                .MidcomInterface = ComboInterface.Text
                .MidcomQtyType = ComboMidcomQty.Text
                .MidcomPrint = CheckMidcomPrint.Checked
                .MidcomPrintAddress = CheckMidcomPrintAddress.Checked
                .MidcomPrintCompany = CheckMidcomPrintCompany.Checked
                .MidcomPrintLineItems = CheckMidcomPrintLineItems.Checked
                .LogMidcom = CheckLogMidcomData.Checked
                .MidcomPrintSiteAddress = CheckMidcomPrintSiteAddress.Checked
                .MidComTest = CheckMidcomPA15.Checked
                .printSlimBillTo = CheckSlimBillTo.Checked
                .sendEcountMeterBlockToiSeries = CheckSendMeterBlock.Checked
                .eCountDeliveryValidation = CheckDeliveryValidation.Checked

            End With

            ' The form closes only after every assignment above has succeeded.
            Me.Close()

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub LinkTestMidcomPort_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkTestMidcomPort.LinkClicked

        Try

            If Rs232.IsPortAvailable(CInt(ComboMidcomComm.SelectedValue)) Then
                MessageBox.Show("Comm " & ComboMidcomComm.SelectedValue & " is available and ready to use.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Comm " & ComboMidcomComm.SelectedValue & " is unavailable." & vbNewLine & "Please try another comm port or contact support for assistance.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            ' Any exception lands here, including one from converting the selected value, and its
            ' details are not shown.
            MessageBox.Show("Port test failed. This usually reflects a problem with your hardware.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub SetupMidcom_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' Load binds the data sources before setting SelectedValue below, because
            ' SelectedValue can only select a value that is already in a bound list.
            ComboMidcomComm.DataSource = GetDTComm()
            ' DisplayMember and ValueMember are column names, so the tables must have columns
            ' named "1" for the shown text and "0" for the value.
            ComboMidcomComm.DisplayMember = "1"
            ComboMidcomComm.ValueMember = "0"

            ComboMidcomBaud.DataSource = GetDTBaud()
            ComboMidcomBaud.DisplayMember = "1"
            ComboMidcomBaud.ValueMember = "0"

            ' The site-address box starts hidden, and only the eCount branch of the interface
            ' handler shows it again.
            CheckMidcomPrintSiteAddress.Visible = False

            With My.Settings

                ' If the stored port or baud rate is not in the list, the combo box keeps whatever
                ' selection binding gave it.
                ComboMidcomComm.SelectedValue = .MidcomCommPort
                ComboMidcomBaud.SelectedValue = .MidcomBaudRate
                TextMidcomBuffer.Text = CStr(.MidcomBuffer)
                CheckMidcomPrint.Checked = .MidcomPrint

                ComboInterface.Text = .MidcomInterface
                ComboMidcomQty.Text = .MidcomQtyType
                CheckMidcomPrintAddress.Checked = .MidcomPrintAddress
                CheckMidcomPrintCompany.Checked = .MidcomPrintCompany
                CheckMidcomPrintLineItems.Checked = .MidcomPrintLineItems
                CheckLogMidcomData.Checked = .LogMidcom
                CheckMidcomPrintSiteAddress.Checked = .MidcomPrintSiteAddress
                CheckMidcomPA15.Checked = .MidComTest
                CheckSlimBillTo.Checked = .printSlimBillTo
                CheckSendMeterBlock.Checked = .sendEcountMeterBlockToiSeries
                CheckDeliveryValidation.Checked = .eCountDeliveryValidation

            End With

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try

    End Sub

    Private Sub ComboInterface_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboInterface.SelectedIndexChanged

        ' The match is exact and case-sensitive, and any other interface text leaves visibility
        ' and check states unchanged.
        Select Case ComboInterface.Text

            Case "Smartlink"

                ' Unchecking before hiding keeps a hidden site-address option from being saved as
                ' True.
                CheckMidcomPrintSiteAddress.Checked = False
                CheckMidcomPrintSiteAddress.Visible = False
                CheckMidcomPA15.Visible = True
                CheckSlimBillTo.Visible = False
                CheckSendMeterBlock.Visible = False

            ' This branch leaves the visibility of CheckMidcomPA15 as it was, so after Smartlink
            ' it stays visible.
            Case "MID:COM 8000"

                CheckMidcomPrintSiteAddress.Checked = False
                CheckMidcomPrintSiteAddress.Visible = False
                CheckSlimBillTo.Visible = False
                CheckSendMeterBlock.Visible = False

            ' eCount shows the extra options but does not change whether they are checked.
            Case "eCount"

                CheckMidcomPrintSiteAddress.Visible = True
                CheckSlimBillTo.Visible = True
                CheckSendMeterBlock.Visible = True

        End Select
    End Sub

End Class
