''' <summary>
''' Holds a company's name, location, address and phone for display, fixed once constructed. The
''' constructor first loads every value from application settings. When a nonzero billthru id is
''' given, it fills the company_info table and, if a row with that primary key exists, replaces the
''' values with that row's and clears Location. Any exception is reported through Helpers.ShowEx,
''' and the fields set before the failure are kept.
''' </summary>
Public Class CompanyHeader

    Private cName As String
    Private cLoc As String
    Private cAdr1 As String
    Private cAdr2 As String
    Private cCity As String
    Private cState As String
    Private cZip As String
    Private cPhone As String

    Public ReadOnly Property Name As String
        Get
            Name = cName
        End Get
    End Property
    Public ReadOnly Property Location As String
        Get
            Location = cLoc
        End Get
    End Property
    Public ReadOnly Property Address1 As String
        Get
            Address1 = cAdr1
        End Get
    End Property
    Public ReadOnly Property Address2 As String
        Get
            Address2 = cAdr2
        End Get
    End Property
    Public ReadOnly Property City As String
        Get
            City = cCity
        End Get
    End Property
    Public ReadOnly Property State As String
        Get
            State = cState
        End Get
    End Property
    Public ReadOnly Property Zip As String
        Get
            Zip = cZip
        End Get
    End Property
    Public ReadOnly Property Phone As String
        Get
            Phone = cPhone
        End Get
    End Property

    ''' <summary>
    ''' A billthru of 0, the default, skips the database entirely, so the header comes only from
    ''' settings.
    ''' </summary>
    Public Sub New(Optional ByVal billthru As Int64 = 0)
        Dim da As New dataTableAdapters.company_infoTableAdapter
        Dim table As New data.company_infoDataTable
        Dim row As data.company_infoRow
        Try
            cName = My.Settings.CoName
            cLoc = My.Settings.CoLocation
            cAdr1 = My.Settings.CoAddress1
            cAdr2 = My.Settings.CoAddress2
            cCity = My.Settings.CoCity
            cState = My.Settings.CoState
            cZip = My.Settings.CoZip
            cPhone = My.Settings.CoPhone
            If billthru <> 0 Then
                da.Fill(table)
                ' Rows.Find matches on the table's primary key and throws if none is defined,
                ' which lands in the Catch; an unknown id returns Nothing and keeps the settings
                ' values.
                row = CType(table.Rows.Find(New Object() {billthru}), data.company_infoRow)
                If row IsNot Nothing Then
                    cName = row.ci_company
                    ' Location is cleared rather than keeping the settings location next to
                    ' another company's address.
                    cLoc = Nothing
                    cAdr1 = row.ci_address1
                    cAdr2 = row.ci_address2
                    cCity = row.ci_city
                    cState = row.ci_state
                    cZip = row.ci_zip
                    cPhone = row.ci_phone
                End If
            End If
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        Finally
            ' The adapter and table are disposed whether or not the lookup ran, since the fields
            ' already hold the copied strings.
            da.Dispose()
            table.Dispose()
            row = Nothing
        End Try
    End Sub
End Class
