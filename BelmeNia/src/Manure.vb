''' <summary>
''' The manure spread on one field of an account, a row a year and manure. FieldInfo credits the
''' crop year's manure against the plan's needs, and some of its nitrogen for two years after.
''' </summary>
Public Class Manure

    Private acct As Long
    Private frm As String
    Private fld As String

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
    Public WriteOnly Property Field() As String
        Set(ByVal value As String)
            fld = value
        End Set
    End Property

    Private Sub Manure_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Manure_masterTableAdapter.Fill(Me.Data.manure_master)
            Me.Manure_detailTableAdapter.Fill_Account_Farm_Field(Me.Data.manure_detail, acct, frm, fld)

            ' A new row belongs to this field, in this year until the year is changed.
            With Me.Data.manure_detail
                .Columns("md_account").DefaultValue = CInt(acct)
                .Columns("md_farm").DefaultValue = frm
                .Columns("md_field").DefaultValue = fld
                .Columns("md_year").DefaultValue = Date.Now.Year
                .Columns("md_rate").DefaultValue = 0
                .Columns("md_N").DefaultValue = 0
                .Columns("md_P").DefaultValue = 0
                .Columns("md_K").DefaultValue = 0
            End With
            LabelField.Text = String.Format("Account {0}, farm {1}, field {2}", acct, frm, fld)
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub ButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click
        Me.Manure_detailBindingSource.AddNew()
    End Sub

    Private Sub ButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDelete.Click
        If Me.Manure_detailBindingSource.Current IsNot Nothing Then Me.Manure_detailBindingSource.RemoveCurrent()
    End Sub

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Try
            Me.Validate()
            Me.Manure_detailBindingSource.EndEdit()
            Me.Manure_detailTableAdapter.Update(Me.Data.manure_detail)
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub
End Class
