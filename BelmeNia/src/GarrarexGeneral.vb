Imports System.Net
Imports System.Net.Mail

''' <summary>
''' The driver's e-mail to the office, through the energy SMTP settings.
''' </summary>
Public Module GarrarexGeneral

    ''' <summary>
    ''' Sends a plain text e-mail to address, from the program's e-mail address. Errors reach the
    ''' caller.
    ''' </summary>
    Public Sub SendEmail(ByVal address As String, ByVal subject As String, ByVal body As String)
        Using mail As New MailMessage(My.Settings.emailFromAddress, address, subject, body)
            SendEmail(mail)
        End Using
    End Sub

    ''' <summary>
    ''' Sends mail through the energy SMTP server, port 25 when none is set. Errors reach the caller.
    ''' </summary>
    Public Sub SendEmail(ByVal mail As MailMessage)
        Using smtp As New SmtpClient(My.Settings.EnergySMTPServer, If(My.Settings.EnergySMTPPort <> 0, My.Settings.EnergySMTPPort, 25))
            smtp.Credentials = New NetworkCredential(My.Settings.EnergySMTPUsername, My.Settings.EnergySMTPPassword)
            smtp.EnableSsl = My.Settings.EnergySMTPSSL
            If smtp.EnableSsl Then ServicePointManager.ServerCertificateValidationCallback = AddressOf RemoteCertificateValidationCallback
            smtp.Send(mail)
        End Using
    End Sub

End Module
