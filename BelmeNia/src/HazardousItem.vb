' Loads one item's hazard data in the constructor and exposes it through read-only properties. The
' constructor fills an item_hazard table for the item and asks item_master for a restricted-use
' code, which it maps to the Hazardous, Restricted and PrintWarnings flags. It then copies each
' non-null hazard, PPE, REI and class column of the item's row into a field. Nothing is reloaded
' later, so an instance holds the values read when it was built.
Imports System.Data.SqlClient

Public Class HazardousItem
    ''' <summary>
    ''' Set only from restricted-use codes 1 and 3; any other code, or none, leaves it False.
    ''' </summary>
    Private ishazard As Boolean
    Private isrestricted As Boolean
    ''' <summary>
    ''' True for each restricted-use code from 0 to 3, so PrintWarnings is False only when the code
    ''' is missing or outside that range.
    ''' </summary>
    Private print As Boolean
    Private h1 As String
    Private h2 As String
    Private h3 As String
    Private hEPA As String
    Private pp1 As String
    Private pp2 As String
    Private pp3 As String
    Private pp4 As String
    Private pp5 As String
    Private pp6 As String
    Private hc As String
    Private hcd As String
    Private hc2 As String
    Private hc3 As String
    Private hc4 As String
    Private hc5 As String
    ''' <summary>
    ''' Stays 0 when ih_rei is null or the item has no hazard row.
    ''' </summary>
    Private ri As Integer

    Public ReadOnly Property Hazardous() As Boolean
        Get
            Return ishazard
        End Get
    End Property
    Public ReadOnly Property Restricted() As Boolean
        Get
            Return isrestricted
        End Get
    End Property

    Public ReadOnly Property PrintWarnings() As Boolean
        Get
            Return print
        End Get
    End Property
    Public ReadOnly Property Hazard1() As String
        Get
            Return h1
        End Get
    End Property
    Public ReadOnly Property Hazard2() As String
        Get
            Return h2
        End Get
    End Property
    Public ReadOnly Property Hazard3() As String
        Get
            Return h3
        End Get
    End Property
    Public ReadOnly Property HazardClass() As String
        Get
            Return hc
        End Get
    End Property
    Public ReadOnly Property HazardClass2() As String
        Get
            Return hc2
        End Get
    End Property
    Public ReadOnly Property HazardClass3() As String
        Get
            Return hc3
        End Get
    End Property
    Public ReadOnly Property HazardClass4() As String
        Get
            Return hc4
        End Get
    End Property
    Public ReadOnly Property HazardClass5() As String
        Get
            Return hc5
        End Get
    End Property
    ''' <summary>
    ''' Declared without As, so it returns Object; callers get the text of ih_classdesc, or Nothing
    ''' when that column was null.
    ''' </summary>
    Public ReadOnly Property HazardClassDesc()
        Get
            Return hcd
        End Get
    End Property

    Public ReadOnly Property PPE1() As String
        Get
            Return pp1
        End Get
    End Property

    Public ReadOnly Property PPE2() As String
        Get
            Return pp2
        End Get
    End Property
    Public ReadOnly Property PPE3() As String
        Get
            Return pp3
        End Get
    End Property
    Public ReadOnly Property PPE4() As String
        Get
            Return pp4
        End Get
    End Property
    Public ReadOnly Property PPE5() As String
        Get
            Return pp5
        End Get
    End Property
    Public ReadOnly Property PPE6() As String
        Get
            Return pp6
        End Get
    End Property
    ''' <summary>
    ''' Returns the Integer field as a String through implicit conversion, e.g. 12 gives "12" and an
    ''' unset value gives "0".
    ''' </summary>
    Public ReadOnly Property REI() As String
        Get
            Return ri
        End Get
    End Property

    ''' <summary>
    ''' Rows.Find(item) needs a primary key on the item_hazard table, since Find throws on a table
    ''' that has none.
    ''' </summary>
    Public Sub New(ByVal item As String)
        Dim dsHazards As New data.item_hazardDataTable
        Dim dr As data.item_hazardRow
        Dim hazards As New dataTableAdapters.item_hazardTableAdapter
        Dim items As New dataTableAdapters.item_masterTableAdapter

        ' These defaults remain if the item has no restricted-use value: not hazardous, not
        ' restricted, and PrintWarnings False.
        ishazard = False
        isrestricted = False
        print = False
        ' HazardClass starts as an empty string, while the other text fields stay Nothing when
        ' their column is null.
        hc = ""
        Try
            ' Fill_Item loads only this item's rows, so the row count below shows whether the item
            ' has a hazard record.
            hazards.Fill_Item(dsHazards, item)
            If items.RestrictedUse(item).HasValue Then
                ' Example: code 2 gives Restricted True, Hazardous False and PrintWarnings True; a
                ' code such as 4 matches no case and keeps the defaults.
                Select Case items.RestrictedUse(item).Value
                    Case 0 'not restricted
                        ishazard = False
                        isrestricted = False
                        print = True
                    Case 1 'hazard and restricted
                        ishazard = True
                        isrestricted = True
                        print = True
                    Case 2 'restricted
                        ishazard = False
                        isrestricted = True
                        print = True
                    Case 3 'hazard
                        ishazard = True
                        isrestricted = False
                        print = True
                End Select
            End If

            ' Find searches by primary key. If no row matches, dr is Nothing and the reads below
            ' throw, and the exception passes on to the caller.
            If dsHazards.Rows.Count <> 0 Then
                dr = dsHazards.Rows.Find(item)
                ' Like the class columns below, a null column leaves its field unset.
                If Not dr.IsNull("ih_hazard1") Then h1 = dr.ih_hazard1
                If Not dr.IsNull("ih_hazard2") Then h2 = dr.ih_hazard2
                If Not dr.IsNull("ih_hazard3") Then h3 = dr.ih_hazard3
                If Not dr.IsNull("ih_ppe1") Then pp1 = dr.ih_ppe1
                If Not dr.IsNull("ih_ppe2") Then pp2 = dr.ih_ppe2
                If Not dr.IsNull("ih_ppe3") Then pp3 = dr.ih_ppe3
                If Not dr.IsNull("ih_ppe4") Then pp4 = dr.ih_ppe4
                If Not dr.IsNull("ih_ppe5") Then pp5 = dr.ih_ppe5
                If Not dr.IsNull("ih_ppe6") Then pp6 = dr.ih_ppe6
                If Not dr.IsNull("ih_rei") Then ri = dr.ih_rei

                ' These use the typed Is...Null helpers instead of IsNull with a column name; both
                ' test the column for DBNull.
                If Not dr.Isih_classNull Then hc = dr.ih_class
                If Not dr.Isih_classdescNull Then hcd = dr.ih_classdesc
                If Not dr.Isih_class2Null Then hc2 = dr.ih_class2
                If Not dr.Isih_class3Null Then hc3 = dr.ih_class3
                If Not dr.Isih_class4Null Then hc4 = dr.ih_class4
                If Not dr.Isih_class5Null Then hc5 = dr.ih_class5
            End If

        Finally
            items.Dispose()
            hazards.Dispose()
            dsHazards.Dispose()
            dr = Nothing
        End Try
    End Sub
End Class
