Imports System.Net.Mail
Imports System.Net.Security
Imports System.Net

Partial Public Class EnergySettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The end-of-day email box enables its subject, recipient, inspection report address, test
    ''' button and customer upload option, so they stay editable only while EOD email is on.
    ''' </summary>
    Private Sub CheckEmailEOD_CheckedChanged(sender As Object, e As EventArgs) Handles CheckEmailEOD.CheckedChanged
        TextEODSubject.Enabled = CheckEmailEOD.Checked
        TextEODEmailTo.Enabled = CheckEmailEOD.Checked
        TextInspectionReportsEmail.Enabled = CheckEmailEOD.Checked
        ButtonTestEmail.Enabled = CheckEmailEOD.Checked
        CheckEmailCustomerOnUpload.Enabled = CheckEmailEOD.Checked
    End Sub

    Private Sub ButtonTestEmail_Click(sender As Object, e As EventArgs) Handles ButtonTestEmail.Click

        Dim mail As New MailMessage()
        ' The from text serves as both the address and its display name.
        mail.From = New MailAddress(TextEmailFromAddress.Text, TextEmailFromAddress.Text)
        mail.To.Add(TextEODEmailTo.Text)
        mail.Subject = "AldeRia PC Energy Test Email"
        mail.Body = "AldeRia PC Energy Testing Email Settings"

        Dim SmtpMail As New SmtpClient(TextSMTPServer.Text)

        Try
            SmtpMail.DeliveryMethod = SmtpDeliveryMethod.Network
            SmtpMail.Credentials = New NetworkCredential(TextSMTPUsername.Text, TextSMTPPassword.Text)
            ' Text that is not a number makes CInt throw, and the Catch below shows the message.
            SmtpMail.Port = CInt(TextSMTPPort.Text)
            SmtpMail.EnableSsl = CheckSMTPUseSSL.Checked

            If CheckSMTPUseSSL.Checked Then
                ' ServicePointManager settings apply to the whole process, not just this client,
                ' so later connections also use them.
                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                ServicePointManager.Expect100Continue = True
                ServicePointManager.ServerCertificateValidationCallback = AddressOf Helpers.RemoteCertificateValidationCallback
            End If

            ' The message and client are disposed only when the send finishes, because disposing
            ' them right after SendAsync would cut the send short. A successful send shows
            ' nothing.
            AddHandler SmtpMail.SendCompleted, Sub(s As Object, ev As System.ComponentModel.AsyncCompletedEventArgs)
                                                   If ev.Error IsNot Nothing Then System.Windows.Forms.MessageBox.Show("Test email failed: " & ev.Error.Message)
                                                   mail.Dispose()
                                                   SmtpMail.Dispose()
                                               End Sub
            SmtpMail.SendAsync(mail, New Object)
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Test email failed: " & ex.Message)
            mail.Dispose()
            ' When setup fails, SendCompleted never fires, so the message and client are disposed
            ' here.
            SmtpMail.Dispose()
        End Try

    End Sub

    Private Sub ButtonDeliveryFee_Click(sender As Object, e As EventArgs) Handles ButtonDeliveryFee.Click
        Dim DialogLookupItem As New LookupItem
        With DialogLookupItem
            .ShowDialog()
            ' The item number is copied only when the lookup closes with OK.
            If .DialogResult = Windows.Forms.DialogResult.OK Then TextDeliveryFeeItem.Text = .ItemNumber
        End With
    End Sub


End Class
