Imports System.Xml

''' <summary>
''' Reads a response of the iSeries XML service that BackgroundTransfer saved and brings what it
''' answers into the local tables: each Customer into account_master and the lookup list, each
''' Item into item_master with its price at the item's location in item_balance. Rows held
''' locally are updated in place, others added. A SOAP fault in the response is thrown as an
''' error with the fault's text.
''' </summary>
Public Class ParseXML

    Private ReadOnly xmlFile As String

    ''' <summary>
    ''' The host's time when the response came. Once the customers are saved it becomes
    ''' LastCustSynch, so the next request asks only for later changes; Nothing keeps the setting.
    ''' </summary>
    Public Property CurTimeStamp As String

    Public Sub New(ByVal fileName As String)
        xmlFile = fileName
    End Sub

    Public Sub DoWork()
        Dim doc As New XmlDocument
        doc.Load(xmlFile)
        Dim fault = doc.GetElementsByTagName("faultstring")
        If fault.Count > 0 Then Throw New ApplicationException(fault(0).InnerText)

        Dim customers = doc.GetElementsByTagName("Customer")
        If customers.Count > 0 Then
            Dim accounts As New data.account_masterDataTable
            Dim lookups As New data.Display_AccountsDataTable
            Using accountAdapter As New dataTableAdapters.account_masterTableAdapter, lookupAdapter As New dataTableAdapters.Display_AccountsTableAdapter
                accountAdapter.Fill(accounts)
                lookupAdapter.Fill(lookups)
                For Each customer As XmlElement In customers
                    Dim number As Integer = CInt(Field(customer, "CustomerNumber"))
                    Dim account = CType(accounts.Rows.Find(number), data.account_masterRow)
                    If account Is Nothing Then account = accounts.Newaccount_masterRow
                    Dim display = String.Format("{0} ({1})", Field(customer, "LookupName"), number)
                    With account
                        .am_account = number
                        .am_display = display
                        .am_company = Field(customer, "CompanyName")
                        .am_firstname = Field(customer, "FirstName")
                        .am_lastname = Field(customer, "LastName")
                        .am_address1 = Field(customer, "Address1")
                        .am_address2 = Field(customer, "Address2")
                        .am_city = Field(customer, "City")
                        .am_state = Field(customer, "State")
                        .am_zip = Val(Field(customer, "Zip"))
                        .am_phone = Field(customer, "Phone")
                        .am_taxcode = Field(customer, "TaxCode")
                        .am_termcode = Val(Field(customer, "TermsCode"))
                        .am_cod = Field(customer, "COD")
                        .am_modified = 0
                        .am_updated = Date.Now
                    End With
                    If account.RowState = DataRowState.Detached Then accounts.Rows.Add(account)
                    Dim lookup = CType(lookups.Rows.Find(number), data.Display_AccountsRow)
                    If lookup Is Nothing Then
                        lookups.Rows.Add(number, display)
                    Else
                        lookup.da_lookup = display
                    End If
                Next
                accountAdapter.Update(accounts)
                lookupAdapter.Update(lookups)
            End Using
            If CurTimeStamp <> Nothing Then My.Settings.LastCustSynch = CurTimeStamp
        End If

        Dim items = doc.GetElementsByTagName("Item")
        If items.Count > 0 Then
            Dim masters As New data.item_masterDataTable
            Dim balances As New data.item_balanceDataTable
            Using masterAdapter As New dataTableAdapters.item_masterTableAdapter, balanceAdapter As New dataTableAdapters.item_balanceTableAdapter
                masterAdapter.Fill(masters)
                balanceAdapter.Fill(balances)
                For Each item As XmlElement In items
                    Dim number = Field(item, "ItemNumber")
                    Dim location As Integer = CInt(Field(item, "Location"))
                    Dim master = CType(masters.Rows.Find(number), data.item_masterRow)
                    If master Is Nothing Then master = masters.Newitem_masterRow
                    With master
                        .im_item = number
                        .im_desc = Field(item, "Description")
                        .im_display = String.Format("{0} ({1})", .im_desc, number)
                        .im_modified = 0
                        .im_updated = Date.Now
                    End With
                    If master.RowState = DataRowState.Detached Then masters.Rows.Add(master)
                    Dim balance = CType(balances.Rows.Find(New Object() {number, location}), data.item_balanceRow)
                    If balance Is Nothing Then balance = balances.Newitem_balanceRow
                    With balance
                        .ib_item = number
                        .ib_loc = location
                        .ib_upr = Val(Field(item, "UnitPrice"))
                        .ib_taxcode = Field(item, "TaxCode")
                        .ib_sunit = Field(item, "UnitOfMeasure")
                        .ib_modified = 0
                        .ib_updated = Date.Now
                    End With
                    If balance.RowState = DataRowState.Detached Then balances.Rows.Add(balance)
                Next
                masterAdapter.Update(masters)
                balanceAdapter.Update(balances)
            End Using
        End If
    End Sub

    ''' <summary>The trimmed text of a record's field; empty when the record has no such field.</summary>
    Private Shared Function Field(ByVal record As XmlElement, ByVal name As String) As String
        Dim node = record.Item(name)
        Return If(node Is Nothing, "", node.InnerText.Trim)
    End Function

End Class
