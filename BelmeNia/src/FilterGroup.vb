''' <summary>
''' A dialog for picking group filters: it lists the groups it is given, reselects the previous
''' choice, and on OK saves the choice and builds a query fragment. The caller sets filterList
''' before the form loads. Load turns each "code:name" pair into a "code-name" list item and
''' reselects the items stored in My.Settings.filterGroup. OK saves the selected items back as
''' "code:name" and builds filterString as " AND CTDSC5 in ('01','02')" from the first two
''' characters of each item.
''' </summary>
Public Class FilterGroup
    Private _filterString As String
    Private _filterList As String
    Public ReadOnly Property filterString() As String
        Get
            Return _filterString
        End Get
    End Property

    ''' <summary>
    ''' Must be set before Load. Each comma-separated entry needs a colon, because getFilters reads
    ''' two parts from it.
    ''' </summary>
    Public WriteOnly Property filterList() As String
        Set(value As String)
            _filterList = value
        End Set
    End Property

    Private Sub FilterGroup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        getFilters()
        setFilter()
    End Sub

    Private Sub ButtonClear_Click(sender As Object, e As EventArgs) Handles ButtonClear.Click
        ListFilters.ClearSelected()
    End Sub

    Private Sub buttonOK_Click(sender As Object, e As EventArgs) Handles buttonOK.Click
        Dim ListString As String = Nothing
        For i As Integer = 0 To ListFilters.SelectedItems.Count - 1
            Dim valueString As String = ListFilters.SelectedItems(i)
            Dim dashIdx As Integer = valueString.IndexOf("-"c)
            ' Only the first dash is turned back into a colon, so "01-Group-A" becomes
            ' "01:Group-A", matching the saved format.
            If dashIdx >= 0 Then valueString = valueString.Remove(dashIdx, 1).Insert(dashIdx, ":")
            If Not IsNothing(ListString) Then
                ListString += String.Format(",{0}", valueString)
            Else
                ListString = valueString
            End If
            If Not IsNothing(_filterString) Then
                ' Only the first two characters are taken. For "1:X" this gives "1:", and the
                ' Replace below strips the colon, leaving '1'.
                _filterString += String.Format(",'{0}'", valueString.Substring(0, 2))
                _filterString = _filterString.Replace(":", "")
            Else
                _filterString = String.Format(" AND CTDSC5 in ('{0}'", valueString.Substring(0, 2))
                _filterString = _filterString.Replace(":", "")
            End If
        Next
        ' With nothing selected, filterString stays Nothing and the saved setting becomes Nothing.
        If Not IsNothing(_filterString) Then
            _filterString += ")"
        End If

        My.Settings.filterGroup = ListString
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub getFilters()
        'split filters by comma 
        Dim filterChanges() As String = _filterList.Split(",")
        For i As Integer = 0 To UBound(filterChanges)
            Dim filters() As String = filterChanges(i).Split(":")
            ListFilters.Items.Add(String.Format("{0}-{1}", filters(0), filters(1)))
        Next
    End Sub

    Private Sub setFilter()
        If My.Settings.filterGroup <> Nothing Then
            Dim filterCol() As String = My.Settings.filterGroup.Split(",")

            For i As Integer = 0 To UBound(filterCol)
                Dim filters() As String = filterCol(i).Split(":")
                ' Saved pairs are rebuilt in list-item form. Ones no longer listed give -1 and are
                ' skipped.
                Dim intIdx As Integer = ListFilters.Items.IndexOf(String.Format("{0}-{1}", filters(0), filters(1)))
                If intIdx >= 0 Then
                    ListFilters.SetSelected(intIdx, True)
                End If
            Next
        End If
    End Sub
End Class
