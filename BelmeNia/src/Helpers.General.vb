Imports System.Data.OleDb
Imports System.IO
Imports System.Net
Imports System.Net.Mail
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates

''' <summary>
''' The general helpers the screens call: error reporting, text, number, phone and date
''' conversions, the next invoice number, customer e-mail, the driver's shift and the settings
''' file kept in XML.
''' </summary>
Partial Module Helpers

    ''' <summary>
    ''' Reports an error. Every error is appended to errorlog.txt in the working folder with the time
    ''' and the source; unless quiet, it is also shown to the user. Background work and printing
    ''' pass quiet as True.
    ''' </summary>
    Public Sub ShowEx(ByVal ex As Exception, Optional ByVal quiet As Boolean = False, Optional ByVal source As String = Nothing)
        Try
            File.AppendAllText("errorlog.txt", String.Format("{0} - {1} - {2}{3}", Now, source, ex, vbCrLf))
        Catch
        End Try
        If Not quiet Then
            MessageBox.Show(Trim(source & " " & ex.Message), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Tells the user that a field marked by the error provider needs correcting.
    ''' </summary>
    Public Sub InvalidInput()
        MessageBox.Show("One or more entries are not valid. Please correct the marked fields and try again.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    ''' <summary>
    ''' Readies a description for the back office's XML: an ampersand becomes "and", as the
    ''' farm and field names do, and characters outside printable ASCII are dropped.
    ''' </summary>
    Public Function DescEncode(ByVal s As String) As String
        Dim sb As New Text.StringBuilder
        For Each c As Char In s.Replace("&", "and")
            If AscW(c) >= 32 And AscW(c) < 127 Then sb.Append(c)
        Next
        Return sb.ToString
    End Function

    ''' <summary>
    ''' The leftmost or rightmost len characters of s, or all of s when it is shorter.
    ''' </summary>
    Public Function ssLeft(ByVal s As String, ByVal len As Integer) As String
        Return Strings.Left(s, len)
    End Function

    Public Function ssRight(ByVal s As String, ByVal len As Integer) As String
        Return Strings.Right(s, len)
    End Function

    ''' <summary>
    ''' The whole number at or above value, so 4.2 batches become 5.
    ''' </summary>
    Public Function RoundUp(ByVal value As Double) As Double
        Return Math.Ceiling(value)
    End Function

    Public Function RoundDown(ByVal value As Double) As Double
        Return Math.Floor(value)
    End Function

    ''' <summary>
    ''' Rounds to the nearest step of the blend rounding choice: 0 is 1 pound, 1 is 5 pounds and 2
    ''' is 10 pounds. 250.75 gives 251, 250 or 250.
    ''' </summary>
    Public Function RoundValue(ByVal value As Double, ByVal increment As Short) As Double
        Dim stp As Double = {1, 5, 10}(increment)
        Return Math.Round(value / stp, MidpointRounding.AwayFromZero) * stp
    End Function

    ''' <summary>
    ''' Replaces the nulls in every row with the column type's empty value: 0, False, "" or the
    ''' earliest date. Restored rows then meet the database's required columns.
    ''' </summary>
    Public Sub FixNulls(ByVal table As DataTable)
        For Each row As DataRow In table.Rows
            If row.RowState = DataRowState.Deleted Then Continue For
            For Each col As DataColumn In table.Columns
                If IsDBNull(row(col)) And Not col.ReadOnly Then
                    If col.DataType Is GetType(String) Then
                        row(col) = ""
                    ElseIf col.DataType Is GetType(Date) Then
                        row(col) = Date.MinValue
                    Else
                        row(col) = Activator.CreateInstance(col.DataType)
                    End If
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' The tank's description from the local tank master, or an empty string.
    ''' </summary>
    Public Function TankDescription(ByVal account As Long, ByVal tank As Integer) As String
        Dim ta As New dataTableAdapters.tank_masterTableAdapter
        Dim desc As String = ""
        Try
            desc = ta.TankDescription(account, tank)
            If desc Is Nothing Then desc = ""
        Catch ex As Exception
        Finally
            ta.Dispose()
        End Try
        Return desc
    End Function


    ''' <summary>
    ''' Only Windows 10 and 11 are still supported; the reports save to PDF through their built-in
    ''' printer.
    ''' </summary>
    Public Function isOSSupported() As Boolean
        Return My.Computer.Info.OSFullName.Contains("Microsoft Windows 10") Or My.Computer.Info.OSFullName.Contains("Microsoft Windows 11")
    End Function

    ''' <summary>
    ''' End-of-life notice for a feature opened on a version of Windows that is no longer
    ''' supported: the feature still opens, but gets no fixes.
    ''' </summary>
    Public Sub EOLCode(ByVal feature As String)
        If Not isOSSupported() Then
            MessageBox.Show(String.Format("Your PC is running {0}, which is a non-supported version of Windows. Until you update your Windows version, {1} WILL NOT get any fixes.", My.Computer.Info.OSFullName, feature), "Non-supported Windows Version", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Public Function URLEncode(ByVal s As String) As String
        Return Uri.EscapeDataString(CStr(s))
    End Function

    ''' <summary>
    ''' Shows a phone number: 10 digits as (555) 123-4567 and 7 digits as 123-4567. Anything else
    ''' is returned as it is.
    ''' </summary>
    Public Function cPhone(ByVal phone As Object) As String
        Dim d As String = dPhone(phone)
        Select Case d.Length
            Case 10 : Return String.Format("({0}) {1}-{2}", d.Substring(0, 3), d.Substring(3, 3), d.Substring(6))
            Case 7 : Return String.Format("{0}-{1}", d.Substring(0, 3), d.Substring(3))
            Case Else : Return CStr(phone)
        End Select
    End Function

    ''' <summary>
    ''' The digits of a phone number, the way the iSeries keeps them: (555) 123-4567 gives
    ''' 5551234567.
    ''' </summary>
    Public Function dPhone(ByVal phone As Object) As String
        Dim sb As New Text.StringBuilder
        For Each c As Char In CStr(phone)
            If Char.IsDigit(c) Then sb.Append(c)
        Next
        Return sb.ToString
    End Function

    ''' <summary>
    ''' A date as the iSeries number yyyyMMdd; 0 when the value is not a date.
    ''' </summary>
    Public Function xDate(ByVal value As Object) As Integer
        If IsDate(value) Then Return CInt(CDate(value).ToString("yyyyMMdd"))
        Return 0
    End Function

    ''' <summary>
    ''' Reads a date the iSeries keeps as a number. Format 2 is yyyyMMdd, so 20240115 is January
    ''' 15, 2024; any other format is read as date text. A value that is no date gives the default
    ''' Date.
    ''' </summary>
    Public Function ValidDate(ByVal value As Object, ByVal format As Integer) As Date
        Dim s As String = Trim(CStr(value))
        If format = 2 And s.Length = 8 Then s = String.Format("{0}/{1}/{2}", s.Substring(4, 2), s.Substring(6, 2), s.Substring(0, 4))
        Dim d As Date
        If Date.TryParse(s, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d) Then Return d
        Return Nothing
    End Function

    ''' <summary>
    ''' Sorts a combo box's items, numbers by value and text alphabetically.
    ''' </summary>
    Public Sub SortComboBox(ByVal combo As ComboBox)
        Dim items As New List(Of Object)(combo.Items.Cast(Of Object))
        items.Sort(Function(a, b)
                       If IsNumeric(a) And IsNumeric(b) Then Return CDbl(a).CompareTo(CDbl(b))
                       Return String.Compare(CStr(a), CStr(b), StringComparison.CurrentCultureIgnoreCase)
                   End Function)
        combo.Items.Clear()
        combo.Items.AddRange(items.ToArray)
    End Sub

    ''' <summary>
    ''' The mail server's certificate is accepted as it is, for servers with their own certificate.
    ''' </summary>
    Public Function RemoteCertificateValidationCallback(ByVal sender As Object, ByVal certificate As X509Certificate, ByVal chain As X509Chain, ByVal sslPolicyErrors As SslPolicyErrors) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Moves the next number of the range past inv: range "D" for a delivery document, "I" for an
    ''' invoice, and the matching DeliveryNext or InvoiceNext setting. Calling it again for the
    ''' same inv changes nothing. Returns False when the number could not be stored.
    ''' </summary>
    Public Function UpdateNextInvoice(ByVal inv As Long, ByVal deldoc As Boolean) As Boolean
        Dim ta As New dataTableAdapters.invoice_rangesTableAdapter
        Dim dt As New data.invoice_rangesDataTable
        Try
            Dim nxt As Integer = CInt(inv + 1)
            ta.Fill_Type(dt, If(deldoc, "D", "I"))
            If dt.Rows.Count > 0 Then
                dt(0).ir_next = nxt
                ta.Update(dt)
            End If
            If deldoc Then
                My.Settings.DeliveryNext = nxt
            Else
                My.Settings.InvoiceNext = nxt
            End If
            My.Settings.Save()
            Return True
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
            Return False
        Finally
            ta.Dispose()
            dt.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' E-mails the customer that the call for this tank was processed, to the address the iSeries
    ''' keeps for the account, through the energy SMTP settings. An account without an address gets
    ''' nothing. attachment, when given, is a file sent with the mail. Errors reach the caller.
    ''' </summary>
    Public Sub EmailCustomer(ByVal account As Long, ByVal tank As Integer, ByVal invoice As Long, ByVal conn As OleDbConnection, ByVal attachment As String)
        Dim address As String
        Using cmd As New OleDbCommand("SELECT CSEADR FROM U4CSTMR WHERE CSCNO = ?", conn)
            cmd.Parameters.Add("CSCNO", OleDbType.BigInt).Value = account
            address = Trim(CStr(If(cmd.ExecuteScalar, "")))
        End Using
        If address = "" Then Exit Sub

        Using mail As New MailMessage(My.Settings.emailFromAddress, address)
            mail.Subject = String.Format("{0} - Delivery for account {1}", My.Settings.CoName, account)
            mail.Body = String.Format("Your call for tank {0} {1} has been processed.", tank, TankDescription(account, tank))
            If invoice <> 0 Then mail.Body &= String.Format("{0}Invoice # {1}", vbCrLf, invoice)
            mail.Body &= String.Format("{0}{0}{1}{0}{2}", vbCrLf, My.Settings.CoName, My.Settings.CoPhone)
            If attachment <> Nothing AndAlso File.Exists(attachment) Then mail.Attachments.Add(New Attachment(attachment))
            SendEmail(mail)
        End Using
    End Sub

    ''' <summary>
    ''' The driver's shift for today in driver_shift. With start, returns True when the driver has
    ''' no shift today yet, so the shift details are asked for. Without it, ends today's open shift
    ''' at the current time and returns True when one was ended. With no driver set there is no
    ''' shift, and it returns False.
    ''' </summary>
    Public Function checkShift(ByVal start As Boolean) As Boolean
        If My.Settings.EnergyDriver = "" Then Return False
        Using cn As New OleDbConnection(My.Settings.dataConnectionString)
            cn.Open()
            Dim cmd As OleDbCommand
            If start Then
                cmd = New OleDbCommand("SELECT COUNT(*) FROM driver_shift WHERE dsdrvr = ? AND dsdt = ?", cn)
            Else
                cmd = New OleDbCommand("UPDATE driver_shift SET dsdt2 = ? WHERE dsdrvr = ? AND dsdt = ? AND dsdt2 = 0", cn)
                cmd.Parameters.Add("dsdt2", OleDbType.Integer).Value = CInt(Now.ToString("HHmmss"))
            End If
            cmd.Parameters.Add("dsdrvr", OleDbType.Integer).Value = My.Settings.EnergyDriver
            cmd.Parameters.Add("dsdt", OleDbType.Integer).Value = xDate(Today)
            If start Then Return CInt(cmd.ExecuteScalar) = 0
            Return cmd.ExecuteNonQuery > 0
        End Using
    End Function

    ''' <summary>
    ''' Writes every setting but the connection string to an XML file, one element per setting
    ''' with its Type and Value, as the updater keeps its settings. The file is settings.xml in the
    ''' working folder, which the synch sends to the iSeries, or one the user picks with prompt.
    ''' includeConnection also writes dataConnectionString.
    ''' </summary>
    Public Sub ExportMySettings(ByVal prompt As Boolean, ByVal includeConnection As Boolean)
        Dim xmlPath As String = "settings.xml"
        If prompt Then
            Using dlg As New SaveFileDialog With {.Filter = "XML files (*.xml)|*.xml", .FileName = xmlPath}
                If dlg.ShowDialog <> DialogResult.OK Then Exit Sub
                xmlPath = dlg.FileName
            End Using
        End If
        WriteSettings(xmlPath, includeConnection)
    End Sub

    ''' <summary>
    ''' The second copy, settings2.xml, that the settings screen also writes on OK.
    ''' </summary>
    Public Sub ExportMySettings2()
        WriteSettings("settings2.xml", False)
    End Sub

    ''' <summary>
    ''' Elements already in the file that are no setting of this program, such as the main
    ''' window's own settings in settings.xml, are kept.
    ''' </summary>
    Private Sub WriteSettings(ByVal xmlPath As String, ByVal includeConnection As Boolean)
        Try
            Dim doc As New Xml.XmlDocument
            If File.Exists(xmlPath) Then
                doc.Load(xmlPath)
            Else
                doc.AppendChild(doc.CreateXmlDeclaration("1.0", Nothing, Nothing))
                doc.AppendChild(doc.CreateComment("BelmeNia Settings Export"))
                doc.AppendChild(doc.CreateElement("Settings"))
            End If
            For Each Setting As System.Configuration.SettingsProperty In My.Settings.Properties
                If Setting.Name <> "dataConnectionString" Or includeConnection Then
                    Dim node As Xml.XmlElement = doc.DocumentElement(Setting.Name)
                    If node Is Nothing Then node = doc.DocumentElement.AppendChild(doc.CreateElement(Setting.Name))
                    node.SetAttribute("Type", Setting.PropertyType.ToString)
                    node.SetAttribute("Value", CStr(My.Settings(Setting.Name)))
                End If
            Next
            doc.Save(xmlPath)
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Reads settings written by ExportMySettings back into My.Settings and saves them: from
    ''' settings.xml in the working folder, or from a file the user picks with prompt. Each value
    ''' is converted to its setting's type; names this program does not have are skipped.
    ''' </summary>
    Public Sub ImportMySettings(ByVal prompt As Boolean)
        Dim xmlPath As String = "settings.xml"
        Try
            If prompt Then
                Using dlg As New OpenFileDialog With {.Filter = "XML files (*.xml)|*.xml", .FileName = xmlPath}
                    If dlg.ShowDialog <> DialogResult.OK Then Exit Sub
                    xmlPath = dlg.FileName
                End Using
            End If
            If Not File.Exists(xmlPath) Then Exit Sub
            Using SettingsXml As New Xml.XmlTextReader(xmlPath)
                Do While SettingsXml.Read
                    If SettingsXml.NodeType = Xml.XmlNodeType.Element AndAlso SettingsXml.Name <> "Settings" Then
                        Dim setting = My.Settings.Properties(SettingsXml.Name)
                        Dim sValue As String = SettingsXml.GetAttribute("Value")
                        If setting IsNot Nothing And sValue IsNot Nothing Then
                            Try
                                My.Settings(setting.Name) = CTypeDynamic(sValue, setting.PropertyType)
                            Catch ex As Exception
                            End Try
                        End If
                    End If
                Loop
            End Using
            My.Settings.Save()
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>Whether the month of that year has the day, as due and discount dates need.</summary>
    Public Function IsValidDay(yr As Integer, mon As Integer, dy As Integer) As Boolean
        Return dy >= 1 AndAlso dy <= Date.DaysInMonth(yr, mon)
    End Function

End Module
