''' <summary>
''' Edits one farm record held in a farm data table that the caller supplies. Before the form loads,
''' the caller sets the table and the account, and for an existing farm also the farm ID. On load
''' the form either creates a new unattached row or finds the existing row and fills the text boxes.
''' On save it copies the boxes back into that row and adds a new row to the table only once.
''' </summary>
Public Class FarmEditor

    Private r As data.farm_masterRow
    Private dt As data.farm_masterDataTable
    Private frm As String
    Private acct As Long
    Private isnew As Boolean
    Public WriteOnly Property FarmDataTable() As data.farm_masterDataTable
        Set(ByVal value As data.farm_masterDataTable)
            dt = value
        End Set
    End Property
    Public WriteOnly Property Account() As Long
        Set(ByVal value As Long)
            acct = value
        End Set
    End Property
    Public WriteOnly Property Farm() As String
        Set(ByVal value As String)
            frm = value
        End Set
    End Property

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Dim err As Boolean = False
        ErrPro.Clear()

        If TextFarm.Text = Nothing Then
            ErrPro.SetError(TextFarm, "The Farm ID cannont be left blank.")
            err = True
        End If

        If Not err Then
            Me.SaveFarm()
            ' SaveFarm clears isnew after adding a new row, so this sets OK for new and existing
            ' farms alike, unless the save failed before the add.
            If Not isnew Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If


    End Sub
    Private Sub FarmEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' With no farm ID set, the farm is new, and the row stays outside the table until
            ' SaveFarm adds it.
            If frm Is Nothing Then 'new farm
                r = dt.Newfarm_masterRow
                isnew = True
            Else
                ' Find matches the table's primary key values in this order: farm ID, then
                ' account. If no row matches, r is Nothing, the next line throws, and ShowEx
                ' reports the error.
                r = dt.Rows.Find(New Object() {frm, acct})
                TextFarm.Text = r.fm_farm
                ' The farm ID is part of the row's key, so it is locked for an existing farm.
                TextFarm.ReadOnly = True
                TextDesc.Text = r.fm_desc
                TextDirections.Text = r.fm_directions
                TextCounty.Text = r.fm_county
                TextRange.Text = r.fm_range
                TextSection.Text = r.fm_section
                TextTownship.Text = r.fm_township
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub SaveFarm()
        Try
            frm = TextFarm.Text
            r.fm_account = CInt(acct)
            r.fm_farm = frm
            r.fm_county = TextCounty.Text
            r.fm_desc = TextDesc.Text
            r.fm_directions = TextDirections.Text

            r.fm_range = TextRange.Text
            r.fm_section = TextSection.Text
            r.fm_township = TextTownship.Text
            r.fm_modified = 1
            r.fm_updated = Date.Now
            If isnew Then
                dt.Rows.Add(r)
                isnew = False
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub
End Class
