Namespace Global.DataCache

    ''' <summary>
    ''' Stands in for the suite's local cache database (LSD), a SQL Server database that this
    ''' program does not hold: the tables and queries the main window and its test screens use,
    ''' kept in LSD.xml in the program folder.
    ''' </summary>
    Public Class LSD
        Inherits DataSet

        ''' <summary>
        ''' Every query, Fill and Update here reads this file whole, in place of the SQL Server
        ''' database; while the file is missing each table reads as empty, and the first Update
        ''' creates it.
        ''' </summary>
        Friend Shared ReadOnly Store As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "LSD.xml")

        Public Sub New()
            DataSetName = "LSD"
            Tables.AddRange({New scale_masterDataTable, New scale_interfacesDataTable, New customer_masterDataTable,
                             New transaction_masterDataTable, New payment_masterDataTable})
        End Sub

        Public ReadOnly Property scale_interfaces As scale_interfacesDataTable
            Get
                Return CType(Tables("scale_interfaces"), scale_interfacesDataTable)
            End Get
        End Property

        Public ReadOnly Property customer_master As customer_masterDataTable
            Get
                Return CType(Tables("customer_master"), customer_masterDataTable)
            End Get
        End Property

        ''' <summary>
        ''' The rows of one table in the store, those that keep passes.
        ''' </summary>
        Friend Shared Function Rows(name As String, Optional keep As Func(Of DataRow, Boolean) = Nothing) As List(Of DataRow)
            Dim saved As New LSD
            If File.Exists(Store) Then saved.ReadXml(Store, XmlReadMode.IgnoreSchema)
            Return saved.Tables(name).Rows.Cast(Of DataRow).Where(If(keep, Function(r) True)).ToList
        End Function

        Friend Shared Function Fill(table As DataTable, clear As Boolean, Optional keep As Func(Of DataRow, Boolean) = Nothing) As Integer
            If clear Then table.Clear()
            Dim found = Rows(table.TableName, keep)
            For Each row In found
                table.ImportRow(row)
            Next
            table.AcceptChanges()
            Return found.Count
        End Function

        ''' <summary>
        ''' Saves the rows added, changed and deleted in the table.
        ''' </summary>
        Friend Shared Function Update(table As DataTable) As Integer
            ' Unlike a generated adapter, which sends each change to the database, this merges the
            ' changes by primary key into a fresh copy of the file and rewrites all of it; the
            ' count is the changed rows, deleted ones included.
            Dim changes = table.GetChanges()
            If changes Is Nothing Then Return 0
            Dim saved As New LSD
            If File.Exists(Store) Then saved.ReadXml(Store, XmlReadMode.IgnoreSchema)
            saved.AcceptChanges()
            saved.Tables(table.TableName).Merge(changes)
            saved.AcceptChanges()
            saved.WriteXml(Store, XmlWriteMode.IgnoreSchema)
            table.AcceptChanges()
            Return changes.Rows.Count
        End Function

        Public MustInherit Class Table(Of TRow As DataRow)
            Inherits DataTable

            Protected Sub New(name As String, key As String, ParamArray columns() As DataColumn)
                MyBase.New(name)
                Me.Columns.AddRange(columns)
                PrimaryKey = {Me.Columns(key)}
            End Sub

            Protected Overrides Function GetRowType() As Type
                Return GetType(TRow)
            End Function

            Protected Overrides Function NewRowFromBuilder(builder As DataRowBuilder) As DataRow
                Return CType(Activator.CreateInstance(GetType(TRow), builder), DataRow)
            End Function
        End Class

        Public Class scale_masterDataTable
            Inherits Table(Of scale_masterRow)
            Public Sub New()
                MyBase.New("scale_master", "sm_sid", New DataColumn("sm_sid", GetType(Decimal)), New DataColumn("sm_model", GetType(Integer)))
            End Sub
        End Class

        Public Class scale_masterRow
            Inherits DataRow
            Public Sub New(builder As DataRowBuilder)
                MyBase.New(builder)
            End Sub
            ''' <summary>
            ''' A null column here throws InvalidCastException from the conversion, where a
            ''' generated typed row throws StrongTypingException.
            ''' </summary>
            Public ReadOnly Property sm_sid As Decimal
                Get
                    Return CDec(Me("sm_sid"))
                End Get
            End Property
            Public ReadOnly Property sm_model As Integer
                Get
                    Return CInt(Me("sm_model"))
                End Get
            End Property
        End Class

        Public Class scale_interfacesDataTable
            Inherits Table(Of scale_interfacesRow)
            Public Sub New()
                MyBase.New("scale_interfaces", "si_sid", New DataColumn("si_sid", GetType(Decimal)), New DataColumn("si_port", GetType(String)))
            End Sub
        End Class

        Public Class scale_interfacesRow
            Inherits DataRow
            Public Sub New(builder As DataRowBuilder)
                MyBase.New(builder)
            End Sub
        End Class

        Public Class customer_masterDataTable
            Inherits Table(Of customer_masterRow)
            Public Sub New()
                MyBase.New("customer_master", "cm_account", New DataColumn("cm_account", GetType(Long)), New DataColumn("cm_lookupname", GetType(String)))
            End Sub
            Public Function Newcustomer_masterRow() As customer_masterRow
                Return CType(NewRow(), customer_masterRow)
            End Function
        End Class

        Public Class customer_masterRow
            Inherits DataRow
            Public Sub New(builder As DataRowBuilder)
                MyBase.New(builder)
            End Sub
            Public Property cm_account As Long
                Get
                    Return CLng(Me("cm_account"))
                End Get
                Set(value As Long)
                    Me("cm_account") = value
                End Set
            End Property
            Public Property cm_lookupname As String
                Get
                    Return CStr(Me("cm_lookupname"))
                End Get
                Set(value As String)
                    Me("cm_lookupname") = value
                End Set
            End Property
        End Class

        ''' <summary>
        ''' The counter's invoices; tm_sent tells that the invoice has reached the iSeries.
        ''' </summary>
        Public Class transaction_masterDataTable
            Inherits Table(Of transaction_masterRow)
            Public Sub New()
                MyBase.New("transaction_master", "tm_key", New DataColumn("tm_key", GetType(Long)), New DataColumn("tm_account", GetType(Long)),
                           New DataColumn("tm_invoice", GetType(Integer)), New DataColumn("tm_invdate", GetType(Date)), New DataColumn("tm_sent", GetType(Boolean)))
            End Sub
        End Class

        Public Class transaction_masterRow
            Inherits DataRow
            Public Sub New(builder As DataRowBuilder)
                MyBase.New(builder)
            End Sub
            Public ReadOnly Property tm_account As Long
                Get
                    Return CLng(Me("tm_account"))
                End Get
            End Property
            Public ReadOnly Property tm_invoice As Integer
                Get
                    Return CInt(Me("tm_invoice"))
                End Get
            End Property
            Public ReadOnly Property tm_invdate As Date
                Get
                    Return CDate(Me("tm_invdate"))
                End Get
            End Property
        End Class

        ''' <summary>
        ''' The counter's payments; pm_sent tells that the payment has reached the iSeries.
        ''' </summary>
        Public Class payment_masterDataTable
            Inherits Table(Of payment_masterRow)
            Public Sub New()
                MyBase.New("payment_master", "pm_key", New DataColumn("pm_key", GetType(Long)), New DataColumn("pm_account", GetType(Long)),
                           New DataColumn("pm_invoice", GetType(Integer)), New DataColumn("pm_invdate", GetType(Date)), New DataColumn("pm_sent", GetType(Boolean)))
            End Sub
        End Class

        Public Class payment_masterRow
            Inherits DataRow
            Public Sub New(builder As DataRowBuilder)
                MyBase.New(builder)
            End Sub
            Public ReadOnly Property pm_account As Long
                Get
                    Return CLng(Me("pm_account"))
                End Get
            End Property
            Public ReadOnly Property pm_invoice As Integer
                Get
                    Return CInt(Me("pm_invoice"))
                End Get
            End Property
            Public ReadOnly Property pm_invdate As Date
                Get
                    Return CDate(Me("pm_invdate"))
                End Get
            End Property
        End Class

    End Class

End Namespace

Namespace Global.DataCache.LSDTableAdapters

    Public Class scale_masterTableAdapter
        Inherits Component
        ''' <summary>
        ''' Always clears the table first; unlike the generated adapters, this one has no
        ''' ClearBeforeFill to turn that off.
        ''' </summary>
        Public Function Fill(table As LSD.scale_masterDataTable) As Integer
            Return LSD.Fill(table, True)
        End Function
    End Class

    Public Class scale_interfacesTableAdapter
        Inherits Component
        Public Property ClearBeforeFill As Boolean = True
        Public Function Fill(table As LSD.scale_interfacesDataTable) As Integer
            Return LSD.Fill(table, ClearBeforeFill)
        End Function
    End Class

    Public Class customer_masterTableAdapter
        Inherits Component
        Public Property ClearBeforeFill As Boolean = True
        Public Function Fill(table As LSD.customer_masterDataTable) As Integer
            Return LSD.Fill(table, ClearBeforeFill)
        End Function
        Public Function Update(table As LSD.customer_masterDataTable) As Integer
            Return LSD.Update(table)
        End Function
        Public Function CustomerNumberByName(lookupName As String) As Long?
            Dim found = LSD.Rows("customer_master", Function(r) CStr(r("cm_lookupname")) = lookupName)
            If found.Count = 0 Then Return Nothing
            Return CLng(found(0)("cm_account"))
        End Function
    End Class

    Public Class transaction_masterTableAdapter
        Inherits Component
        Public Function Count_TransactionsToSend() As Integer
            Return LSD.Rows("transaction_master", Function(r) Not CBool(r("tm_sent"))).Count
        End Function
        ''' <summary>
        ''' The key of the invoice, or Nothing.
        ''' </summary>
        Public Function Key_Invoice_InvoiceDate_Account(invoice As Integer, invdate As Date, account As Long) As Object
            Dim found = LSD.Rows("transaction_master", Function(r) CInt(r("tm_invoice")) = invoice AndAlso CDate(r("tm_invdate")).Date = invdate.Date AndAlso CLng(r("tm_account")) = account)
            Return If(found.Count = 0, Nothing, found(0)("tm_key"))
        End Function
        Public Function Fill_Invoice_Account(table As LSD.transaction_masterDataTable, key As Long) As Integer
            Return LSD.Fill(table, True, Function(r) CLng(r("tm_key")) = key)
        End Function
    End Class

    Public Class payment_masterTableAdapter
        Inherits Component
        Public Function Count_PaymentsToSend() As Integer
            Return LSD.Rows("payment_master", Function(r) Not CBool(r("pm_sent"))).Count
        End Function
        Public Function Key_Invoice_Date_Accout(invoice As Integer, invdate As Date, account As Long) As Long?
            Dim found = LSD.Rows("payment_master", Function(r) CInt(r("pm_invoice")) = invoice AndAlso CDate(r("pm_invdate")).Date = invdate.Date AndAlso CLng(r("pm_account")) = account)
            If found.Count = 0 Then Return Nothing
            Return CLng(found(0)("pm_key"))
        End Function
        Public Function Fill_Invoice_Account(table As LSD.payment_masterDataTable, key As Long) As Integer
            Return LSD.Fill(table, True, Function(r) CLng(r("pm_key")) = key)
        End Function
    End Class

End Namespace
