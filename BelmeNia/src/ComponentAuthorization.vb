Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Web
Imports System.Xml

''' <summary>
''' Authorizes an install against a license key and records which of nine feature packages it may
''' use. On OK, FindKeys first asks keyCheck which license store holds the key. It then reads the
''' key's row from either a MySQL table or an OLE DB table and checks the install count against the
''' maximum. It hands the package flags to UpdateRegVals, which saves them in application settings,
''' and writes the incremented count back. SendRequest builds an XML envelope for a serial, posts it
''' with WebClient, saves the reply to a file and passes that file to ParseXML, which writes the
''' package flags under a local-machine registry key. Every successful path sets DialogResult to OK.
''' </summary>
Public Class ComponentAuthorization

    ''' <summary>
    ''' SendRequest attaches user and pass to its WebClient as network credentials and posts the
    ''' request body to server.
    ''' </summary>
    Private user As String = "<SERVICE_USER>"
    Private pass As String = "<SERVICE_PASSWORD>"
    Private server As String = "http://xmlgateway.example/uwebxml/UXMLREQ.PGM"
    ''' <summary>
    ''' conn serves only keys that keyCheck classes as OLD; conn2 serves keyCheck itself and the
    ''' NEW-key path.
    ''' </summary>
    Private Const conn As String = "Server=licensedb.example;Uid=<DB_USER>;Pwd=<DB_PASSWORD>;Database=belmenia;"
    Private Const conn2 As String = "Provider=IBMDA400;Data Source=as400host.example;Default Collection=COADATA;User ID=<AS400_USER>;Password=<AS400_PASSWORD>;Block Size=128"

    ''' <summary>
    ''' Setting DialogResult on a form shown modally closes it, so the caller sees Cancel.
    ''' </summary>
    Private Sub ButtonExit_Click(sender As Object, e As EventArgs) Handles ButtonExit.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Every package defaults to "N", so a UAPKG tag missing from the reply leaves that package
    ''' switched off.
    ''' </summary>
    Private Sub ParseXML(file As String)
        Dim doc As New XmlDocument
        Dim auth As Boolean
        Dim list As XmlNodeList
        Dim node, body, pkg, pkgf, faultD, serverFault As Xml.XmlNode
        Dim pkg1 As String = "N"
        Dim pkg2 As String = "N"
        Dim pkg3 As String = "N"
        Dim pkg4 As String = "N"
        Dim pkg5 As String = "N"
        Dim pkg6 As String = "N"
        Dim pkg7 As String = "N"
        Dim pkg8 As String = "N"
        Dim pkg9 As String = "N"

        Try
            doc.Load(file)

            ' Only the first element named SOAP-ENV:Body is read; if there is none, body is
            ' Nothing, the loop throws, and the Catch handles it.
            list = doc.GetElementsByTagName("SOAP-ENV:Body")

            body = list(0)

            ' Each child of the body overwrites auth, so the last child decides: a CustAuthRecord
            ' followed by any other element ends with auth False.
            For Each node In body.ChildNodes
                Select Case node.Name
                    Case "CustAuthRecord"
                        auth = True
                        ' Tags other than UAPKG1 to UAPKG9 are ignored, and a repeated tag keeps
                        ' its last value.
                        For Each pkg In node.ChildNodes
                            Select Case pkg.Name
                                Case "UAPKG1"
                                    pkg1 = pkg.InnerText

                                Case "UAPKG2"
                                    pkg2 = pkg.InnerText

                                Case "UAPKG3"
                                    pkg3 = pkg.InnerText

                                Case "UAPKG4"
                                    pkg4 = pkg.InnerText

                                Case "UAPKG5"
                                    pkg5 = pkg.InnerText

                                Case "UAPKG6"
                                    pkg6 = pkg.InnerText

                                Case "UAPKG7"
                                    pkg7 = pkg.InnerText

                                Case "UAPKG8"
                                    pkg8 = pkg.InnerText

                                Case "UAPKG9"
                                    pkg9 = pkg.InnerText

                            End Select
                        Next

                    ' The error text is found by walking Fault, then detail, then faultDetails,
                    ' then errorType; any errorType text besides the two below leaves auth False
                    ' without a message.
                    Case "SOAP-ENV:Fault"
                        auth = False

                        For Each pkgf In node.ChildNodes

                            If pkgf.Name = "SOAP-ENV:detail" Then

                                For Each faultD In pkgf.ChildNodes
                                    If faultD.Name = "AGV:faultDetails" Then

                                        For Each serverFault In faultD.ChildNodes
                                            If serverFault.Name = "AGV:errorType" Then

                                                Select Case serverFault.InnerText
                                                    Case "Request Validation"
                                                        MessageBox.Show("The serial number you supplied could not be verified.  Please check the number and try your request again.", My.Application.Info.Title, MessageBoxButtons.OK)

                                                    Case "Request Limit"
                                                        MessageBox.Show("You have reached your authorization limit.  Please contact support at 800-555-0199 for more information.", My.Application.Info.Title, MessageBoxButtons.OK)

                                                End Select
                                            End If
                                        Next
                                    End If
                                Next
                            End If
                        Next

                    ' One generic message is shown for each unrecognised element in the body.
                    Case Else
                        auth = False
                        MessageBox.Show("Unknown Error.  Please contact support at 800-555-0199 for more information.", My.Application.Info.Title, MessageBoxButtons.OK)
                End Select
            Next

            If auth = True Then
                ' The subkey is opened for writing and created first if absent; without write
                ' access to LocalMachine the call throws and the Catch handles it.
                If My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\F3EB7A9E", True) Is Nothing Then
                    My.Computer.Registry.LocalMachine.CreateSubKey("SOFTWARE\F3EB7A9E")
                    reg = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\F3EB7A9E", True)
                Else
                    reg = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\F3EB7A9E", True)
                End If

                ' Each value is the Boolean result of a case-sensitive comparison with "Y", so "y"
                ' or "Yes" stores False; RegistryKey.SetValue stores a Boolean as its string form.
                reg.SetValue("PKG1", pkg1 = "Y")
                reg.SetValue("PKG2", pkg2 = "Y")
                reg.SetValue("PKG3", pkg3 = "Y")
                reg.SetValue("PKG4", pkg4 = "Y")
                reg.SetValue("PKG5", pkg5 = "Y")
                reg.SetValue("PKG6", pkg6 = "Y")
                reg.SetValue("PKG7", pkg7 = "Y")
                reg.SetValue("PKG8", pkg8 = "Y")
                reg.SetValue("PKG9", pkg9 = "Y")

                ' The form reports OK only when the reply held an authorization record.
                Me.DialogResult = DialogResult.OK
            End If


        Catch ex As Exception
            ShowEx(ex, False, Nothing)

        End Try
    End Sub

    ''' <summary>
    ''' The request is written to a file named by a new GUID in the application directory, read
    ''' back, and posted; the reply gets a second GUID-named file.
    ''' </summary>
    Private Sub SendRequest(serial As String)
        Dim file As String = String.Format("{0}\{1}.{2}", My.Application.Info.DirectoryPath, Guid.NewGuid.ToString, "xml")
        Dim writer As XmlTextWriter
        Dim client As New WebClient
        Dim stream As StreamReader
        Dim data, Answer As Byte()
        Dim doc As XmlDocument

        Try
            ' With this off, the POST sends its body at once instead of waiting for a 100 Continue
            ' reply; the setting applies to the whole process.
            Net.ServicePointManager.Expect100Continue = False
            client.Credentials = New System.Net.NetworkCredential(user, pass)
            writer = New XmlTextWriter(file, System.Text.Encoding.UTF8)
            With writer
                .WriteStartDocument()
                .WriteStartElement("SOAP-ENV", "Envelope", "http://schemas.xmlsoap.org/soap/envelope/")
                .WriteStartElement("SOAP-ENV:Header")
                .WriteElementString("Service", "eAldeRiaRequest")
                .WriteElementString("Activity", "PCprodInstall")
                .WriteElementString("SourceSystem", "BelmeNia")
                .WriteElementString("Locale", "en_US")
                .WriteEndElement()
                .WriteStartElement("SOAP-ENV:Body")
                .WriteStartElement("AGVREQUEST")
                .WriteAttributeString("version", "v1.0.0")
                .WriteAttributeString("vendor", "AldeRia")
                .WriteElementString("RequestLibrary", "COYDATA")
                .WriteStartElement("PCprodInquiry")
                .WriteElementString("RequestType", "SERIALNUMBER")
                ' The serial travels as the SerialNumber attribute, and the writer escapes any
                ' markup characters in it.
                .WriteStartElement("RequestKey", Nothing)
                .WriteAttributeString("SerialNumber", serial)
                .WriteEndElement()
                .WriteEndElement()
                ' These three calls close RequestKey, PCprodInquiry and AGVREQUEST;
                ' WriteEndDocument then closes Body and Envelope.
                .WriteEndElement()
                .WriteEndDocument()
                .Close()
            End With
            ' StreamReader detects the byte order mark the UTF-8 writer emitted, so the mark is
            ' not part of the posted bytes; ASCII encoding turns any non-ASCII character into '?'.
            stream = New StreamReader(file)
            data = System.Text.ASCIIEncoding.ASCII.GetBytes(stream.ReadToEnd())
            doc = New XmlDocument
            file = String.Format("{0}\{1}.{2}", My.Application.Info.DirectoryPath, Guid.NewGuid.ToString, "xml")
            ' UploadData posts the bytes; the reply is decoded as ASCII, parsed, saved to the new
            ' file, and ParseXML reloads it from disk.
            Answer = client.UploadData(New Uri(server), data)
            doc.LoadXml(System.Text.Encoding.ASCII.GetString(Answer))
            doc.Save(file)
            ParseXML(file)
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            ' The client is disposed on success and on failure alike.
            client.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' VB compares a string with Nothing as if with "", so an empty box shows the prompt, while a
    ''' box holding only spaces goes on to FindKeys.
    ''' </summary>
    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        If Not TextSerial.Text = Nothing Then
            FindKeys(TextSerial.Text)
        Else
            MessageBox.Show("Please enter a serial number and click Authenticate to continue.", My.Application.Info.Title, MessageBoxButtons.OK)
        End If
    End Sub


    ''' <summary>
    ''' Looks up the key, counts this install against the key's maximum, stores the granted
    ''' packages, and writes the new count back.
    ''' </summary>
    Private Sub FindKeys(key As String)
        Dim sqlconn As New MySqlConnection(conn)
        Dim sqlcmd As New MySqlCommand
        Dim reader As MySqlDataReader
        Dim sqlconn2 As New OleDb.OleDbConnection(conn2)
        Dim sqlcmd2 As New OleDb.OleDbCommand

        Dim reader2 As OleDb.OleDbDataReader
        Dim msg As String
        Dim userCount As Integer = 0
        Dim maxUsers As String
        Dim validKey As Boolean
        Dim expDate As String = Nothing

        Try

            ' keyCheck returns "OLD" for anything but a PCENERGY row, so unknown keys and lookup
            ' errors both take the MySQL path.
            If keyCheck(key) = "OLD" Then
                sqlconn.Open()
                sqlcmd.Connection = sqlconn
                sqlcmd.CommandText = "SELECT * FROM ead_access WHERE ua_key = @key"
                sqlcmd.Parameters.AddWithValue("@key", key)
                reader = sqlcmd.ExecuteReader
                If reader.HasRows Then
                    reader.Read()

                    ' A maximum of 0 or 10000 is shown as Unlimited, but only 0 skips the limit
                    ' check below.
                    If reader.Item("ua_max") = 0 Or reader.Item("ua_max") = 10000 Then
                        maxUsers = "Unlimited"
                    Else
                        maxUsers = reader.Item("ua_max")
                    End If

                    ' userCount is the count this install will use: a stored ua_count of 4 becomes
                    ' 5, shown as "5 of 10" when ua_max is 10.
                    userCount = reader.Item("ua_count") + 1

                    ' Example: count 9 and max 10 passes and stores 10; the next attempt tests 10
                    ' < 10, fails, and shows the limit message, unless the max is 0.
                    If reader.Item("ua_count") < reader.Item("ua_max") Or reader.Item("ua_max") = 0 Then
                        validKey = True
                        If Not IsDBNull(reader.Item("ua_exp")) Then
                            expDate = reader.Item("ua_exp")
                        End If

                        UpdateRegVals(validKey, reader.Item("ua_pkg1"), reader.Item("ua_pkg2"), reader.Item("ua_pkg3"), reader.Item("ua_pkg4"), reader.Item("ua_pkg5"), reader.Item("ua_pkg6"), reader.Item("ua_pkg7"), reader.Item("ua_pkg8"), reader.Item("ua_pkg9"), expDate)
                        msg = "You have been authorized to use BelmeNia Energy." & vbCrLf & vbCrLf & _
                              String.Format("Company:          {0}", reader.Item("ua_name")) & vbCrLf & _
                              String.Format("Install Count:    {0} of {1}", userCount, maxUsers)
                        MessageBox.Show(msg, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show("You have reached the limit of your license key.  Please contact Alderia for assistance.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If

                    ' The reader is closed before the UPDATE because the connection cannot run
                    ' another command while a reader is open.
                    reader.Close()
                    If validKey Then
                        sqlcmd = New MySqlCommand
                        sqlcmd.Connection = sqlconn
                        ' The count written is the absolute value computed above, not an increment
                        ' done in SQL.
                        sqlcmd.CommandText = "UPDATE ead_access SET ua_count = " & userCount & " WHERE ua_key = @key"
                        sqlcmd.Parameters.AddWithValue("@key", key)

                        sqlcmd.ExecuteNonQuery()
                        Me.DialogResult = DialogResult.OK
                    End If
                Else
                    ' No row matched the key.
                    MessageBox.Show("The data you have supplied could not be verified. Please try again.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else 'NEW
                sqlconn2.Open()
                sqlcmd2.Connection = sqlconn2
                ' OLE DB parameters are positional: the "?" takes the first parameter added, and
                ' the name "@PLKEY" plays no part.
                sqlcmd2.CommandText = "select * from coadata.uapclic where PLKEY = ?"
                sqlcmd2.Parameters.AddWithValue("@PLKEY", key)
                reader2 = sqlcmd2.ExecuteReader
                ' keyCheck returned NEW only after finding a PCENERGY row for this key, so a row
                ' is expected here.
                reader2.Read()

                If reader2.Item("PLMAX") = 0 Or reader2.Item("PLMAX") = 10000 Then
                    maxUsers = "Unlimited"
                Else
                    maxUsers = reader2.Item("PLMAX")
                End If

                userCount = reader2.Item("PLCOUNT") + 1

                If reader2.Item("PLCOUNT") < reader2.Item("PLMAX") Or reader2.Item("PLMAX") = 0 Then
                    validKey = True


                    ' NEW keys grant package 1 only; expDate is still Nothing on this path.
                    UpdateRegVals(validKey, "Y", "N", "N", "N", "N", "N", "N", "N", "N", expDate)
                    msg = "You have been authorized to use BelmeNia Energy." & vbCrLf & vbCrLf & _
                          String.Format("Company:          {0}", reader2.Item("PLNAME")) & vbCrLf & _
                          String.Format("Install Count:    {0} of {1}", userCount, maxUsers)
                    MessageBox.Show(msg, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("You have reached the limit of your license key.  Please contact Alderia for assistance.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If

                ' As on the MySQL path, the reader is closed before the connection runs the
                ' UPDATE.
                reader2.Close()
                If validKey Then
                    sqlcmd2 = New OleDb.OleDbCommand
                    sqlcmd2.Connection = sqlconn2
                    sqlcmd2.CommandText = "UPDATE coadata.uapclic SET plcount = " & userCount & " WHERE PLKEY = ?"
                    sqlcmd2.Parameters.AddWithValue("@PLKEY", key)

                    sqlcmd2.ExecuteNonQuery()
                    Me.DialogResult = DialogResult.OK
                End If
            End If

            sqlconn.Close()
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try


    End Sub

    ''' <summary>
    ''' Returns "NEW" only when the key's PLPACKAGE is exactly "PCENERGY" under the default binary
    ''' comparison; a missing row, any other value, or an exception gives "OLD".
    ''' </summary>
    Private Function keyCheck(key As String)

        Dim sqlconn2 As OleDb.OleDbConnection
        Dim sqlcmd2 As OleDb.OleDbCommand
        Dim reader2 As OleDb.OleDbDataReader

        Try
            sqlconn2 = New OleDb.OleDbConnection(conn2)
            sqlcmd2 = New OleDb.OleDbCommand
            sqlconn2.Open()
            sqlcmd2.Connection = sqlconn2
            sqlcmd2.CommandText = "select PLPACKAGE from coadata.uapclic where PLKEY = ?"
            sqlcmd2.Parameters.AddWithValue("@PLKEY", key)
            ' ExecuteScalar returns the first column of the first row, or Nothing when no row
            ' matches.
            Dim result As String = sqlcmd2.ExecuteScalar()
            If Not IsNothing(result) Then
                If result = "PCENERGY" Then
                    Return "NEW"
                Else
                    Return "OLD"
                End If
            Else
                Return "OLD"
            End If

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
            Return "OLD"
        End Try

    End Function


    ''' <summary>
    ''' Stores the package flags in application settings rather than the registry, and only when
    ''' authorized is True.
    ''' </summary>
    Private Sub UpdateRegVals(ByVal authorized As Boolean, ByVal p1 As String, ByVal p2 As String, ByVal p3 As String, ByVal p4 As String, ByVal p5 As String, ByVal p6 As String, ByVal p7 As String, ByVal p8 As String, ByVal p9 As String, Optional ByVal expdate As String = Nothing)

        Try
            If authorized Then
                My.Settings.PKG1 = False
                My.Settings.PKG2 = False
                My.Settings.PKG3 = False
                My.Settings.PKG4 = False
                My.Settings.PKG5 = False
                My.Settings.PKG6 = False
                My.Settings.PKG7 = False
                My.Settings.PKG8 = False
                My.Settings.PKG9 = False

                ' Each flag is True only for an exact "Y"; for example, p2 = "N" or an empty
                ' string leaves PKG2 False.
                My.Settings.PKG1 = p1 = "Y"
                My.Settings.PKG2 = p2 = "Y"
                My.Settings.PKG3 = p3 = "Y"
                My.Settings.PKG4 = p4 = "Y"
                My.Settings.PKG5 = p5 = "Y"
                My.Settings.PKG6 = p6 = "Y"
                My.Settings.PKG7 = p7 = "Y"
                My.Settings.PKG8 = p8 = "Y"
                My.Settings.PKG9 = p9 = "Y"

                ' AuthBySettingsFile is only ever set here, never cleared, so once package 1 is
                ' granted it stays True even if a later authorization leaves package 1 off.
                If My.Settings.PKG1 Then
                    My.Settings.AuthBySettingsFile = True
                End If
                ' Save persists the flags for later runs; the form's result becomes OK here,
                ' before FindKeys writes the new count.
                My.Settings.Save()
                Me.DialogResult = DialogResult.OK
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Nothing is prepared at load; all work starts from the button handlers.
    ''' </summary>
    Private Sub ComponentAuthorization_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
