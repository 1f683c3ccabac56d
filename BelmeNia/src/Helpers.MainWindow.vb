''' <summary>
''' The main window's helpers: its error writer, settings and process log, the open forms, and the
''' values it shares with the screens it opens. The module is public: the screens' public
''' members take these helpers.
''' </summary>
Partial Public Module Helpers

    ''' <summary>
    ''' The iSeries connection string the main window builds from its settings at start.
    ''' </summary>
    Public iSeriesConn As String
    ''' <summary>
    ''' A module-level field, so it holds one value for the whole run of the program, shared by
    ''' every caller of Helpers.
    ''' </summary>
    Public iSeriesPostURL As String
    ''' <summary>
    ''' Turned on by Ctrl+T in the main window, with its Test menu.
    ''' </summary>
    Public isDebug As Boolean

    ''' <summary>
    ''' The main window sets these in PublicParms and reads them here: one value under both names.
    ''' </summary>
    Public Property isConnected() As Boolean
        Get
            Return PublicParms.isConnected
        End Get
        Set(value As Boolean)
            ' The setter writes straight through to the Shared field and keeps no copy in the
            ' module, so the value can't fall out of step between the two names.
            PublicParms.isConnected = value
        End Set
    End Property

    ''' <summary>
    ''' This works like isConnected: the library name lives only in PublicParms.iSeriesLibrary. It
    ''' is separate from Settings.RequestLibrary, which is kept in My.Settings, so setting one does
    ''' not change the other.
    ''' </summary>
    Public Property iSeriesLibrary() As String
        Get
            Return PublicParms.iSeriesLibrary
        End Get
        Set(value As String)
            PublicParms.iSeriesLibrary = value
        End Set
    End Property

    ''' <summary>
    ''' This forwards to PublicParms.edgeURL, the value for this session. It is separate from
    ''' Settings.EdgeURL, which reads settings.xml, and nothing in this module copies one into the
    ''' other.
    ''' </summary>
    Public Property edgeURL() As String
        Get
            Return PublicParms.edgeURL
        End Get
        Set(value As String)
            PublicParms.edgeURL = value
        End Set
    End Property

    ''' <summary>
    ''' The signed-in iSeries user and the state of the connection, shared by every window.
    ''' </summary>
    Public Class PublicParms
        ''' <summary>
        ''' Every member is Shared, so there is one copy for each program run, reached as
        ''' PublicParms.name without an instance. Making a New PublicParms gives an object with no
        ''' state of its own.
        ''' </summary>
        Public Shared iSeriesUsername As String
        Public Shared iSeriesPassword As String
        ''' <summary>
        ''' Only isConnected, iSeriesLibrary and edgeURL have pass-through properties in the module.
        ''' This flag, the user name and the password are read and written as PublicParms members
        ''' directly.
        ''' </summary>
        Public Shared isAuthenticated As Boolean
        Public Shared isConnected As Boolean
        Public Shared iSeriesLibrary As String
        Public Shared edgeURL As String
        ''' <summary>
        ''' The session id the Edge pages take as pid, set by Cache.EdgeConnect.
        ''' </summary>
        Public Shared edgeToken As String
    End Class

    ''' <summary>
    ''' The forms open in the program, looked up by their Name. Item returns Nothing when no open
    ''' form has that name.
    ''' </summary>
    Public Class ModForms
        ''' <summary>
        ''' This returns the live Application.OpenForms collection, not a snapshot. A form that
        ''' closes after the call drops out of it, and opening or closing a form while a caller
        ''' loops over it makes the loop throw.
        ''' </summary>
        Public Shared ReadOnly Property Forms() As FormCollection
            Get
                Return Application.OpenForms
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Writes errors and traces to errors.log in the program folder. Trap also shows the error. A
    ''' trace that is to notify support is e-mailed through the energy SMTP server from the support
    ''' address kept in the settings.
    ''' </summary>
    Public Class ErrorWriter
        ''' <summary>
        ''' The path is fixed when the ErrorWriter is made, next to the executable. Every instance
        ''' appends to the same file.
        ''' </summary>
        Private ReadOnly LogFile As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "errors.log")

        ''' <summary>
        ''' Trap logs first and then shows the box. The box is modal, so the caller resumes only
        ''' after the user closes it, by which time the log line and any e-mail attempt are done. ex
        ''' must not be Nothing here, because ex.Message is read for the box.
        ''' </summary>
        Public Sub Trap(ex As Exception, notify As Boolean)
            TraceException(ex, notify)
            MessageBox.Show(ex.Message, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Sub

        Public Sub TraceException(ex As Exception, notify As Boolean)
            ' When ex is Nothing, the text "No exception" is logged. Otherwise ToString gives the
            ' type, message, inner exceptions and stack trace, which may run over several lines
            ' after one time stamp.
            Dim text As String = If(ex Is Nothing, "No exception", ex.ToString)
            WriteLog(text)
            If notify Then
                ' A new Settings is made for each notification. The address and password therefore
                ' come from settings.xml as it stands at this moment, or from the defaults for
                ' elements the file lacks.
                Dim support As New Settings
                ' TraceOS logs the same text again before sending. A notified trace therefore
                ' appears twice in errors.log: once from TraceException and once from TraceOS.
                TraceOS(text, support.SupportEmailAddress, support.SupportEmailPassword)
            End If
        End Sub

        ''' <summary>
        ''' Sends the text from the support address to itself, signed in as that address.
        ''' </summary>
        Public Sub TraceOS(text As String, email As String, password As String)
            ' Logging before the send keeps the text in errors.log even when the mail cannot be
            ' delivered.
            WriteLog(text)
            Try
                ' The server, port and SSL flag come from My.Settings, not from the Settings
                ' class. Using disposes the client after Send, whether Send returns or throws.
                Using smtp As New Net.Mail.SmtpClient(My.Settings.EnergySMTPServer, My.Settings.EnergySMTPPort)
                    smtp.EnableSsl = My.Settings.EnergySMTPSSL
                    smtp.Credentials = New Net.NetworkCredential(email, password)
                    ' The address is passed as both sender and recipient. For example, a program
                    ' titled X running on machine Y sends the subject "X trace from Y", with the
                    ' logged text as the body.
                    smtp.Send(email, email, String.Format("{0} trace from {1}", My.Application.Info.Title, My.Computer.Name), text)
                End Using
            Catch ex As Exception
                ' A failure anywhere in the Using block, such as the connection, sign-in or send,
                ' is logged here and not rethrown. Trap then still shows its box, and the mail
                ' error never reaches the caller.
                WriteLog(ex.ToString)
            End Try
        End Sub

        Private Sub WriteLog(text As String)
            ' AppendAllText creates errors.log if it is missing and adds one entry per call. Each
            ' entry is stamped with local time as year-month-day and 24-hour clock time, followed
            ' by the text and a line break.
            IO.File.AppendAllText(LogFile, String.Format("{0:yyyy-MM-dd HH:mm:ss} {1}{2}", Date.Now, text, Environment.NewLine))
        End Sub
    End Class

    ''' <summary>
    ''' The log of one run of the program. It starts when the main window is made; WriteCollection,
    ''' called as the window closes, adds the end and appends the run to process.log in the program
    ''' folder.
    ''' </summary>
    Public Class ProcessLog
        ''' <summary>
        ''' Entries holds the whole run in memory. Nothing reaches process.log until
        ''' WriteCollection, so a run that ends without calling it leaves no record there.
        ''' </summary>
        Private ReadOnly Entries As New List(Of String)

        Public Sub New()
            ' The start entry is stamped when the object is made. It gives the program title, the
            ' assembly version, the Windows user name and the machine name.
            Entries.Add(String.Format("{0:yyyy-MM-dd HH:mm:ss} {1} {2} started by {3} on {4}", Date.Now, My.Application.Info.Title, My.Application.Info.Version, Environment.UserName, My.Computer.Name))
        End Sub

        Public Sub WriteCollection()
            Entries.Add(String.Format("{0:yyyy-MM-dd HH:mm:ss} {1} ended", Date.Now, My.Application.Info.Title))
            ' AppendAllLines writes each entry as its own line after whatever the file already
            ' holds, and creates process.log if it is missing.
            IO.File.AppendAllLines(IO.Path.Combine(My.Application.Info.DirectoryPath, "process.log"), Entries)
            ' Clearing the list means a second WriteCollection appends only a new end line, not
            ' the start line again.
            Entries.Clear()
        End Sub
    End Class

    ''' <summary>
    ''' The settings of the main window and of the suite's screens, kept in settings.xml in the
    ''' program folder in the layout of the settings export: one element a setting, with its Type
    ''' and Value. A setting missing from the file reads as its default. CreateDefaultSettings makes
    ''' the file at first-run setup; until it exists, values set are held by this object only, so
    ''' the main window still finds the file missing. The iSeries address, library and XML path,
    ''' the administrator password, the automatic synch and the update check are the program's own
    ''' settings under other names, and are read and written in My.Settings.
    ''' </summary>
    Public Class Settings
        ''' <summary>
        ''' This table is the list of settings. Each key is an element name, and the runtime type of
        ''' each value is the setting's type: Read converts the file's text to that type and Store
        ''' writes its name. A name missing from the table throws KeyNotFoundException in Read and
        ''' in Store, so every new property needs an entry here in the same spelling. 0L makes those
        ''' two types Int64 rather than Int32, which matches their Long properties.
        ''' </summary>
        Private Shared ReadOnly Defaults As New Dictionary(Of String, Object) From {
            {"AG_SeedGenericItems", ""},
            {"AldeRiaVersion", ""},
            {"AR_AllowInvoiceEdit", False},
            {"AR_Call539259", False},
            {"AR_CustomerSynch", False},
            {"AR_HasWinReceipt", False},
            {"AR_ItemSynch", False},
            {"AR_PaymentLocation", ""},
            {"AR_PrintHasTherm", False},
            {"AR_WinReceipt", ""},
            {"AttachAsSlave", False},
            {"CoAddressLine1", ""},
            {"EdgeURL", ""},
            {"Grain_BelmeNiaIPDOmitGrades", False},
            {"Grain_EnhancedScaleInterface", False},
            {"Grain_LocalScales", ""},
            {"Grain_RequireFarm", False},
            {"Grain_RequireTransferTicketNumber", False},
            {"Grain_RFIDAxles", False},
            {"Grain_RFIDCall608388", False},
            {"Grain_RFIDCrop", False},
            {"Grain_RFIDDriver", False},
            {"Grain_RFIDHauler", False},
            {"Grain_RFIDHaulerRate", False},
            {"Grain_RFIDLicense1", False},
            {"Grain_RFIDLicense2", False},
            {"Grain_RFIDLot", False},
            {"Grain_RFIDPC", False},
            {"Grain_RFIDPit", False},
            {"Grain_RFIDSplit", False},
            {"Grain_RFIDTicket", False},
            {"Grain_RFIDTransfer", False},
            {"Grain_RFIDVehicle", False},
            {"Grain_SCAccuracy", ""},
            {"Grain_SCCapacity", ""},
            {"Grain_SCCLC", ""},
            {"Grain_SCCoC", ""},
            {"Grain_SCManufacturer", ""},
            {"Grain_SCModel", ""},
            {"Grain_SCMSC", ""},
            {"Grain_SCSerial", ""},
            {"Grain_SCVoD", ""},
            {"Grain_SkipCropOnRFID", False},
            {"Grain_TesterType", ""},
            {"Grain_UseMoistureInterface", False},
            {"keepXMLLogs", False},
            {"LastCustomerLoyaltySync", ""},
            {"MigrateDotNet", False},
            {"PeriodicSync", False},
            {"PeriodicSyncTime", ""},
            {"RequestIPAutomation", ""},
            {"SupportEmailAddress", ""},
            {"SupportEmailPassword", ""},
            {"SupportPassword", ""},
            {"UpdateIntervals_CustomerMaster", 0L},
            {"UpdateIntervals_ItemMaster", 0L},
            {"WindowState_AgronomyOrders", ""},
            {"WindowState_AgronomyPrinter", ""},
            {"WindowState_AgronomyWorkOrder", ""},
            {"WindowState_ApplicatorSelection", ""},
            {"WindowState_CounterInvoicing", ""},
            {"WindowState_FORM", ""},
            {"WindowState_InventoryBlend", ""},
            {"WindowState_InvoiceLookup", ""},
            {"WindowState_InvoicePayments", ""},
            {"WindowState_LoadApplication", ""},
            {"WindowState_LoadApplicationSplit", ""},
            {"WindowState_LoadApplicationSub", ""},
            {"WindowState_NewControl", ""},
            {"WindowState_OtherTicket", ""},
            {"WindowState_ScaleTicket", ""},
            {"WindowState_ScaleTicketMaster", ""},
            {"WindowState_TenderContract", ""},
            {"WindowState_TenderInvoice", ""}
        }
        Private ReadOnly FileName As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "settings.xml")
        ''' <summary>
        ''' Held starts as an empty Settings document. Setters write into it while settings.xml is
        ''' absent. Those values go away with this object, or are replaced when
        ''' CreateDefaultSettings starts a fresh document.
        ''' </summary>
        Private Held As Xml.XmlDocument = NewDocument()

        ''' <summary>
        ''' Writes settings.xml with every setting at its default.
        ''' </summary>
        Public Sub CreateDefaultSettings()
            ' Starting from a new document discards anything set earlier on this object. The Save
            ' below overwrites an existing settings.xml, so every element is reset to its default,
            ' not only the missing ones.
            Held = NewDocument()
            For Each setting In Defaults
                Store(Held, setting.Key, setting.Value)
            Next
            ' Once the file exists, Document loads it on every call, so Held is no longer read or
            ' changed by this object.
            Held.Save(FileName)
        End Sub

        Private Shared Function NewDocument() As Xml.XmlDocument
            Dim doc As New Xml.XmlDocument
            ' The declaration carries version 1.0 with no encoding or standalone attribute. The
            ' Settings root is the element every lookup and store starts from.
            doc.AppendChild(doc.CreateXmlDeclaration("1.0", Nothing, Nothing))
            doc.AppendChild(doc.CreateElement("Settings"))
            Return doc
        End Function

        ''' <summary>
        ''' The file as it is now, so that settings another window wrote are kept; the held values
        ''' while there is no file.
        ''' </summary>
        Private Function Document() As Xml.XmlDocument
            ' This returns the Held object itself, not a copy. Write relies on that identity to
            ' tell that there is no file to save.
            If Not IO.File.Exists(FileName) Then Return Held
            Dim doc As New Xml.XmlDocument
            ' The file is reloaded on every call, so each property get or set is a full file load.
            ' A malformed settings.xml makes Load throw XmlException, which surfaces from
            ' whichever property was touched.
            doc.Load(FileName)
            Return doc
        End Function

        Private Function Read(name As String) As Object
            ' SelectSingleNode takes the name as an XPath step over the root's child elements. The
            ' element name must therefore equal the key exactly, including case, and if an element
            ' appears twice the first one is used.
            Dim node As Xml.XmlElement = CType(Document().DocumentElement.SelectSingleNode(name), Xml.XmlElement)
            ' When no element is found, the table default is returned as is. For example, a file
            ' without AR_AllowInvoiceEdit reads False, and one without UpdateIntervals_ItemMaster
            ' reads 0L.
            If node Is Nothing Then Return Defaults(name)
            ' The Value text is converted to the default's type. For example, Value="True" gives a
            ' Boolean True, and Value="15" for a Long setting gives 15L. Text that does not parse
            ' as that type throws FormatException, and a number beyond the Long range throws
            ' OverflowException.
            Return Convert.ChangeType(node.GetAttribute("Value"), Defaults(name).GetType)
        End Function

        Private Sub Write(name As String, value As Object)
            ' Reloading the file before each change keeps settings that another window saved after
            ' this object was made.
            Dim doc As Xml.XmlDocument = Document()
            Store(doc, name, value)
            ' Only a document that came from the file is saved, and the whole file is rewritten
            ' each time. With no file, the change stays in Held and settings.xml is not created
            ' here.
            If doc IsNot Held Then doc.Save(FileName)
        End Sub

        Private Shared Sub Store(doc As Xml.XmlDocument, name As String, value As Object)
            Dim node As Xml.XmlElement = CType(doc.DocumentElement.SelectSingleNode(name), Xml.XmlElement)
            ' A missing element is appended at the end of the root, so a file that lacks a setting
            ' gains it on the first write of that setting.
            If node Is Nothing Then node = CType(doc.DocumentElement.AppendChild(doc.CreateElement(name)), Xml.XmlElement)
            ' Type is rewritten from the table on every store, as for example "System.Boolean",
            ' "System.String" or "System.Int64", replacing whatever was in the file. Read ignores
            ' this attribute and goes by the table.
            node.SetAttribute("Type", Defaults(name).GetType.ToString)
            ' CStr gives "True" or "False" for Booleans and plain digits for Longs, which the
            ' conversion in Read accepts back unchanged.
            node.SetAttribute("Value", CStr(value))
        End Sub

        ''' <summary>
        ''' This and the next five properties never touch the settings document. They read the same
        ''' whether or not settings.xml exists, and CreateDefaultSettings leaves them as they are.
        ''' </summary>
        Public Property AdminPassword() As String
            Get
                Return My.Settings.AdminPassword
            End Get
            Set(value As String)
                My.Settings.AdminPassword = value
            End Set
        End Property

        Public Property AutoSync() As Boolean
            Get
                Return My.Settings.AutoLoadSync
            End Get
            Set(value As Boolean)
                My.Settings.AutoLoadSync = value
            End Set
        End Property

        Public Property DoNotCheckForUpdates() As Boolean
            Get
                ' The stored flag is inverted both ways. For example, setting DoNotCheckForUpdates
                ' to True stores CheckForUpdates = False, and reading it back gives True.
                Return Not My.Settings.CheckForUpdates
            End Get
            Set(value As Boolean)
                My.Settings.CheckForUpdates = Not value
            End Set
        End Property

        ''' <summary>
        ''' The public name differs from the stored key: RequestAddress reads and writes
        ''' My.Settings.iSeriesAddress.
        ''' </summary>
        Public Property RequestAddress() As String
            Get
                Return My.Settings.iSeriesAddress
            End Get
            Set(value As String)
                My.Settings.iSeriesAddress = value
            End Set
        End Property

        ''' <summary>
        ''' This value in My.Settings is separate from Helpers.iSeriesLibrary, which keeps the
        ''' session's library in PublicParms. Setting one does not change the other.
        ''' </summary>
        Public Property RequestLibrary() As String
            Get
                Return My.Settings.iSeriesLib
            End Get
            Set(value As String)
                My.Settings.iSeriesLib = value
            End Set
        End Property

        Public Property RequestXMLPost() As String
            Get
                Return My.Settings.iseriesXMLPath
            End Get
            Set(value As String)
                ' The My.Settings key is spelled iseriesXMLPath, with that exact casing.
                My.Settings.iseriesXMLPath = value
            End Set
        End Property

        ''' <summary>
        ''' From here on, each property passes its own name as the key to Read and Write. The key
        ''' must match an entry in Defaults and the element name in the file character for
        ''' character.
        ''' </summary>
        Public Property AG_SeedGenericItems() As String
            Get
                ' CType unboxes the Object from Read. For a String setting it already holds a
                ' String, so no further conversion happens here.
                Return CType(Read("AG_SeedGenericItems"), String)
            End Get
            Set(value As String)
                Write("AG_SeedGenericItems", value)
            End Set
        End Property

        Public Property AldeRiaVersion() As String
            Get
                Return CType(Read("AldeRiaVersion"), String)
            End Get
            Set(value As String)
                Write("AldeRiaVersion", value)
            End Set
        End Property

        ''' <summary>
        ''' For example, setting True produces an element AR_AllowInvoiceEdit with
        ''' Type="System.Boolean" and Value="True", written to the file only if the file exists.
        ''' </summary>
        Public Property AR_AllowInvoiceEdit() As Boolean
            Get
                Return CType(Read("AR_AllowInvoiceEdit"), Boolean)
            End Get
            Set(value As Boolean)
                Write("AR_AllowInvoiceEdit", value)
            End Set
        End Property

        Public Property AR_Call539259() As Boolean
            Get
                Return CType(Read("AR_Call539259"), Boolean)
            End Get
            Set(value As Boolean)
                Write("AR_Call539259", value)
            End Set
        End Property

        Public Property AR_CustomerSynch() As Boolean
            Get
                Return CType(Read("AR_CustomerSynch"), Boolean)
            End Get
            Set(value As Boolean)
                Write("AR_CustomerSynch", value)
            End Set
        End Property

        Public Property AR_HasWinReceipt() As Boolean
            Get
                Return CType(Read("AR_HasWinReceipt"), Boolean)
            End Get
            Set(value As Boolean)
                Write("AR_HasWinReceipt", value)
            End Set
        End Property

        Public Property AR_ItemSynch() As Boolean
            Get
                Return CType(Read("AR_ItemSynch"), Boolean)
            End Get
            Set(value As Boolean)
                Write("AR_ItemSynch", value)
            End Set
        End Property

        Public Property AR_PaymentLocation() As String
            Get
                Return CType(Read("AR_PaymentLocation"), String)
            End Get
            Set(value As String)
                Write("AR_PaymentLocation", value)
            End Set
        End Property

        Public Property AR_PrintHasTherm() As Boolean
            Get
                Return CType(Read("AR_PrintHasTherm"), Boolean)
            End Get
            Set(value As Boolean)
                Write("AR_PrintHasTherm", value)
            End Set
        End Property

        Public Property AR_WinReceipt() As String
            Get
                Return CType(Read("AR_WinReceipt"), String)
            End Get
            Set(value As String)
                Write("AR_WinReceipt", value)
            End Set
        End Property

        Public Property AttachAsSlave() As Boolean
            Get
                Return CType(Read("AttachAsSlave"), Boolean)
            End Get
            Set(value As Boolean)
                Write("AttachAsSlave", value)
            End Set
        End Property

        Public Property CoAddressLine1() As String
            Get
                Return CType(Read("CoAddressLine1"), String)
            End Get
            Set(value As String)
                Write("CoAddressLine1", value)
            End Set
        End Property

        ''' <summary>
        ''' This is the saved address in settings.xml. The session's edgeURL in PublicParms is
        ''' separate, and this class never copies between them.
        ''' </summary>
        Public Property EdgeURL() As String
            Get
                Return CType(Read("EdgeURL"), String)
            End Get
            Set(value As String)
                Write("EdgeURL", value)
            End Set
        End Property

        Public Property Grain_BelmeNiaIPDOmitGrades() As Boolean
            Get
                Return CType(Read("Grain_BelmeNiaIPDOmitGrades"), Boolean)
            End Get
            Set(value As Boolean)
                Write("Grain_BelmeNiaIPDOmitGrades", value)
            End Set
        End Property

        Public Property Grain_EnhancedScaleInterface() As Boolean
            Get
                Return CType(Read("Grain_EnhancedScaleInterface"), Boolean)
            End Get
            Set(value As Boolean)
                Write("Grain_EnhancedScaleInterface", value)
            End Set
        End Property

        ''' <summary>
        ''' This is stored as a single text value. This class does not split or check it.
        ''' </summary>
        Public Property Grain_LocalScales() As String
            Get
                Return CType(Read("Grain_LocalScales"), String)
            End Get
            Set(value As String)
                Write("Grain_LocalScales", value)
            End Set
        End Property

        Public Property Grain_RequireFarm() As Boolean
            Get
                Return CType(Read("Grain_RequireFarm"), Boolean)
            End Get
            Set(value As Boolean)
                Write("Grain_RequireFarm", value)
            End Set
        End Property

        Public Property Grain_RequireTransferTicketNumber() As Boolean
            Get
                Return CType(Read("Grain_RequireTransferTicketNumber"), Boolean)
            End Get
            Set(value As Boolean)
                Write("Grain_RequireTransferTicketNumber", value)
            End Set
        End Property

        ''' <summary>
        ''' Every Grain_RFID flag is an independent Boolean that defaults to False when its element
        ''' is missing.
        ''' </summary>
        Public Property Grain_RFIDAxles() As Boolean
            Get
                Return CType(Read("Grain_RFIDAxles"), Boolean)
            End Get
            Set(value As Boolean)
                Write("Grain_RFIDAxles", value)
            End Set
        End Property

        Public Property Grain_RFIDCall608388() As Boolean
            Get
                Return CType(Read("Grain_RFIDCall608388"), Boolean)
            End Get
            Set(value As Boolean)
                Write("Grain_RFIDCall608388", value)
            End Set
        End Property

        Public Property Grain_RFIDCrop() As Boolean
            Get
                Return CType(Read("Grain_RFIDCrop"), Boolean)
            End Get
            Set(value As Boolean)
                Write("Grain_RFIDCrop", value)
            End Set
        End Property

        Public Property Grain_RFIDDriver() As Boolean
            Get
                Return CType(Read("Grain_RFIDDriver"), Boolean)
            End Get
            Set(value As Boolean)
                Write("Grain_RFIDDriver", value)
            End Set
        End Property

        Public Property Grain_RFIDHauler() As Boolean
            Get
                Return CType(Read("Grain_RFIDHauler"), Boolean)
            End Get
            Set(value As Boolean)
                Write("Grain_RFIDHauler", value)
            End Set
        End Property

        Public Property Grain_RFIDHaulerRate() As Boolean
            Get
                Return CType(Read("Grain_RFIDHaulerRate"), Boolean)
            End Get
            Set(value As Boolean)
                Write("Grain_RFIDHaulerRate", value)
            End Set
        End Property

        Public Property Grain_RFIDLicense1() As Boolean
            Get
                Return CType(Read("Grain_RFIDLicense1"), Boolean)
            End Get
            Set(value As Boolean)
                Write("Grain_RFIDLicense1", value)
            End Set
        End Property

        Public Property Grain_RFIDLicense2() As Boolean
            Get
                Return CType(Read("Grain_RFIDLicense2"), Boolean)
            End Get
            Set(value As Boolean)
                Write("Grain_RFIDLicense2", value)
            End Set
        End Property

        Public Property Grain_RFIDLot() As Boolean
            Get
                Return CType(Read("Grain_RFIDLot"), Boolean)
            End Get
            Set(value As Boolean)
                Write("Grain_RFIDLot", value)
            End Set
        End Property

        Public Property Grain_RFIDPC() As Boolean
            Get
                Return CType(Read("Grain_RFIDPC"), Boolean)
            End Get
            Set(value As Boolean)
                Write("Grain_RFIDPC", value)
            End Set
        End Property

        Public Property Grain_RFIDPit() As Boolean
            Get
                Return CType(Read("Grain_RFIDPit"), Boolean)
            End Get
            Set(value As Boolean)
                Write("Grain_RFIDPit", value)
            End Set
        End Property

        Public Property Grain_RFIDSplit() As Boolean
            Get
                Return CType(Read("Grain_RFIDSplit"), Boolean)
            End Get
            Set(value As Boolean)
                Write("Grain_RFIDSplit", value)
            End Set
        End Property

        Public Property Grain_RFIDTicket() As Boolean
            Get
                Return CType(Read("Grain_RFIDTicket"), Boolean)
            End Get
            Set(value As Boolean)
                Write("Grain_RFIDTicket", value)
            End Set
        End Property

        Public Property Grain_RFIDTransfer() As Boolean
            Get
                Return CType(Read("Grain_RFIDTransfer"), Boolean)
            End Get
            Set(value As Boolean)
                Write("Grain_RFIDTransfer", value)
            End Set
        End Property

        Public Property Grain_RFIDVehicle() As Boolean
            Get
                Return CType(Read("Grain_RFIDVehicle"), Boolean)
            End Get
            Set(value As Boolean)
                Write("Grain_RFIDVehicle", value)
            End Set
        End Property

        ''' <summary>
        ''' The Grain_SC values are kept as text, so this class applies no number or range rules to
        ''' them.
        ''' </summary>
        Public Property Grain_SCAccuracy() As String
            Get
                Return CType(Read("Grain_SCAccuracy"), String)
            End Get
            Set(value As String)
                Write("Grain_SCAccuracy", value)
            End Set
        End Property

        Public Property Grain_SCCapacity() As String
            Get
                Return CType(Read("Grain_SCCapacity"), String)
            End Get
            Set(value As String)
                Write("Grain_SCCapacity", value)
            End Set
        End Property

        Public Property Grain_SCCLC() As String
            Get
                Return CType(Read("Grain_SCCLC"), String)
            End Get
            Set(value As String)
                Write("Grain_SCCLC", value)
            End Set
        End Property

        Public Property Grain_SCCoC() As String
            Get
                Return CType(Read("Grain_SCCoC"), String)
            End Get
            Set(value As String)
                Write("Grain_SCCoC", value)
            End Set
        End Property

        Public Property Grain_SCManufacturer() As String
            Get
                Return CType(Read("Grain_SCManufacturer"), String)
            End Get
            Set(value As String)
                Write("Grain_SCManufacturer", value)
            End Set
        End Property

        Public Property Grain_SCModel() As String
            Get
                Return CType(Read("Grain_SCModel"), String)
            End Get
            Set(value As String)
                Write("Grain_SCModel", value)
            End Set
        End Property

        Public Property Grain_SCMSC() As String
            Get
                Return CType(Read("Grain_SCMSC"), String)
            End Get
            Set(value As String)
                Write("Grain_SCMSC", value)
            End Set
        End Property

        Public Property Grain_SCSerial() As String
            Get
                Return CType(Read("Grain_SCSerial"), String)
            End Get
            Set(value As String)
                Write("Grain_SCSerial", value)
            End Set
        End Property

        Public Property Grain_SCVoD() As String
            Get
                Return CType(Read("Grain_SCVoD"), String)
            End Get
            Set(value As String)
                Write("Grain_SCVoD", value)
            End Set
        End Property

        Public Property Grain_SkipCropOnRFID() As Boolean
            Get
                Return CType(Read("Grain_SkipCropOnRFID"), Boolean)
            End Get
            Set(value As Boolean)
                Write("Grain_SkipCropOnRFID", value)
            End Set
        End Property

        Public Property Grain_TesterType() As String
            Get
                Return CType(Read("Grain_TesterType"), String)
            End Get
            Set(value As String)
                Write("Grain_TesterType", value)
            End Set
        End Property

        Public Property Grain_UseMoistureInterface() As Boolean
            Get
                Return CType(Read("Grain_UseMoistureInterface"), Boolean)
            End Get
            Set(value As Boolean)
                Write("Grain_UseMoistureInterface", value)
            End Set
        End Property

        ''' <summary>
        ''' The key starts with a lower-case k. An element written as KeepXMLLogs would not match
        ''' and would read as the default.
        ''' </summary>
        Public Property keepXMLLogs() As Boolean
            Get
                Return CType(Read("keepXMLLogs"), Boolean)
            End Get
            Set(value As Boolean)
                Write("keepXMLLogs", value)
            End Set
        End Property

        ''' <summary>
        ''' This is kept as text. No date or time parsing happens in this class, so a caller must
        ''' read and write it in one agreed form.
        ''' </summary>
        Public Property LastCustomerLoyaltySync() As String
            Get
                Return CType(Read("LastCustomerLoyaltySync"), String)
            End Get
            Set(value As String)
                Write("LastCustomerLoyaltySync", value)
            End Set
        End Property

        Public Property MigrateDotNet() As Boolean
            Get
                Return CType(Read("MigrateDotNet"), Boolean)
            End Get
            Set(value As Boolean)
                Write("MigrateDotNet", value)
            End Set
        End Property

        ''' <summary>
        ''' PeriodicSync and PeriodicSyncTime are stored separately. Nothing here ties the flag to
        ''' the time being set.
        ''' </summary>
        Public Property PeriodicSync() As Boolean
            Get
                Return CType(Read("PeriodicSync"), Boolean)
            End Get
            Set(value As Boolean)
                Write("PeriodicSync", value)
            End Set
        End Property

        Public Property PeriodicSyncTime() As String
            Get
                Return CType(Read("PeriodicSyncTime"), String)
            End Get
            Set(value As String)
                Write("PeriodicSyncTime", value)
            End Set
        End Property

        Public Property RequestIPAutomation() As String
            Get
                Return CType(Read("RequestIPAutomation"), String)
            End Get
            Set(value As String)
                Write("RequestIPAutomation", value)
            End Set
        End Property

        ''' <summary>
        ''' ErrorWriter.TraceException reads this as the sender, the recipient and the sign-in name
        ''' for trace mail.
        ''' </summary>
        Public Property SupportEmailAddress() As String
            Get
                Return CType(Read("SupportEmailAddress"), String)
            End Get
            Set(value As String)
                Write("SupportEmailAddress", value)
            End Set
        End Property

        ''' <summary>
        ''' TraceOS uses this as the SMTP sign-in password together with SupportEmailAddress.
        ''' </summary>
        Public Property SupportEmailPassword() As String
            Get
                Return CType(Read("SupportEmailPassword"), String)
            End Get
            Set(value As String)
                Write("SupportEmailPassword", value)
            End Set
        End Property

        ''' <summary>
        ''' This is kept in settings.xml, unlike AdminPassword, which is in My.Settings. The two are
        ''' unrelated values.
        ''' </summary>
        Public Property SupportPassword() As String
            Get
                Return CType(Read("SupportPassword"), String)
            End Get
            Set(value As String)
                Write("SupportPassword", value)
            End Set
        End Property

        ''' <summary>
        ''' This is read as Int64. A file value with a decimal point or outside the Long range
        ''' throws when read.
        ''' </summary>
        Public Property UpdateIntervals_CustomerMaster() As Long
            Get
                Return CType(Read("UpdateIntervals_CustomerMaster"), Long)
            End Get
            Set(value As Long)
                Write("UpdateIntervals_CustomerMaster", value)
            End Set
        End Property

        ''' <summary>
        ''' For example, setting 30 stores Value="30", and reading it back gives 30L.
        ''' </summary>
        Public Property UpdateIntervals_ItemMaster() As Long
            Get
                Return CType(Read("UpdateIntervals_ItemMaster"), Long)
            End Get
            Set(value As Long)
                Write("UpdateIntervals_ItemMaster", value)
            End Set
        End Property

        ''' <summary>
        ''' The WindowState values are strings the screens store and read back. This class neither
        ''' parses nor checks them.
        ''' </summary>
        Public Property WindowState_AgronomyOrders() As String
            Get
                Return CType(Read("WindowState_AgronomyOrders"), String)
            End Get
            Set(value As String)
                Write("WindowState_AgronomyOrders", value)
            End Set
        End Property

        Public Property WindowState_AgronomyPrinter() As String
            Get
                Return CType(Read("WindowState_AgronomyPrinter"), String)
            End Get
            Set(value As String)
                Write("WindowState_AgronomyPrinter", value)
            End Set
        End Property

        Public Property WindowState_AgronomyWorkOrder() As String
            Get
                Return CType(Read("WindowState_AgronomyWorkOrder"), String)
            End Get
            Set(value As String)
                Write("WindowState_AgronomyWorkOrder", value)
            End Set
        End Property

        Public Property WindowState_ApplicatorSelection() As String
            Get
                Return CType(Read("WindowState_ApplicatorSelection"), String)
            End Get
            Set(value As String)
                Write("WindowState_ApplicatorSelection", value)
            End Set
        End Property

        Public Property WindowState_CounterInvoicing() As String
            Get
                Return CType(Read("WindowState_CounterInvoicing"), String)
            End Get
            Set(value As String)
                Write("WindowState_CounterInvoicing", value)
            End Set
        End Property

        ''' <summary>
        ''' The key is spelled WindowState_FORM in upper case, and the file's element must match it
        ''' exactly.
        ''' </summary>
        Public Property WindowState_FORM() As String
            Get
                Return CType(Read("WindowState_FORM"), String)
            End Get
            Set(value As String)
                Write("WindowState_FORM", value)
            End Set
        End Property

        Public Property WindowState_InventoryBlend() As String
            Get
                Return CType(Read("WindowState_InventoryBlend"), String)
            End Get
            Set(value As String)
                Write("WindowState_InventoryBlend", value)
            End Set
        End Property

        Public Property WindowState_InvoiceLookup() As String
            Get
                Return CType(Read("WindowState_InvoiceLookup"), String)
            End Get
            Set(value As String)
                Write("WindowState_InvoiceLookup", value)
            End Set
        End Property

        Public Property WindowState_InvoicePayments() As String
            Get
                Return CType(Read("WindowState_InvoicePayments"), String)
            End Get
            Set(value As String)
                Write("WindowState_InvoicePayments", value)
            End Set
        End Property

        Public Property WindowState_LoadApplication() As String
            Get
                Return CType(Read("WindowState_LoadApplication"), String)
            End Get
            Set(value As String)
                Write("WindowState_LoadApplication", value)
            End Set
        End Property

        Public Property WindowState_LoadApplicationSplit() As String
            Get
                Return CType(Read("WindowState_LoadApplicationSplit"), String)
            End Get
            Set(value As String)
                Write("WindowState_LoadApplicationSplit", value)
            End Set
        End Property

        Public Property WindowState_LoadApplicationSub() As String
            Get
                Return CType(Read("WindowState_LoadApplicationSub"), String)
            End Get
            Set(value As String)
                Write("WindowState_LoadApplicationSub", value)
            End Set
        End Property

        Public Property WindowState_NewControl() As String
            Get
                Return CType(Read("WindowState_NewControl"), String)
            End Get
            Set(value As String)
                Write("WindowState_NewControl", value)
            End Set
        End Property

        Public Property WindowState_OtherTicket() As String
            Get
                Return CType(Read("WindowState_OtherTicket"), String)
            End Get
            Set(value As String)
                Write("WindowState_OtherTicket", value)
            End Set
        End Property

        Public Property WindowState_ScaleTicket() As String
            Get
                Return CType(Read("WindowState_ScaleTicket"), String)
            End Get
            Set(value As String)
                Write("WindowState_ScaleTicket", value)
            End Set
        End Property

        Public Property WindowState_ScaleTicketMaster() As String
            Get
                Return CType(Read("WindowState_ScaleTicketMaster"), String)
            End Get
            Set(value As String)
                Write("WindowState_ScaleTicketMaster", value)
            End Set
        End Property

        Public Property WindowState_TenderContract() As String
            Get
                Return CType(Read("WindowState_TenderContract"), String)
            End Get
            Set(value As String)
                Write("WindowState_TenderContract", value)
            End Set
        End Property

        ''' <summary>
        ''' Like every property above, each get or set here loads settings.xml when it exists.
        ''' Reading several settings in a row therefore loads the file once per property.
        ''' </summary>
        Public Property WindowState_TenderInvoice() As String
            Get
                Return CType(Read("WindowState_TenderInvoice"), String)
            End Get
            Set(value As String)
                Write("WindowState_TenderInvoice", value)
            End Set
        End Property

    End Class

End Module
