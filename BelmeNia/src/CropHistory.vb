''' <summary>
''' The crops grown on one field of an account, a row a year and crop. FieldInfo credits the
''' nitrogen that the crops of the two years before the crop year leave (crop_master's cm_N1, cm_N2).
''' </summary>
Public Class CropHistory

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

    Private Sub CropHistory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Crop_masterTableAdapter.Fill(Me.Data.crop_master)
            Me.Field_cropsTableAdapter.Fill_Account_Farm_Field(Me.Data.field_crops, acct, frm, fld)

            ' A new row belongs to this field, in last year until the year is changed.
            With Me.Data.field_crops
                .Columns("fc_account").DefaultValue = CInt(acct)
                .Columns("fc_farm").DefaultValue = frm
                .Columns("fc_field").DefaultValue = fld
                .Columns("fc_year").DefaultValue = Date.Now.Year - 1
            End With
            LabelField.Text = String.Format("Account {0}, farm {1}, field {2}", acct, frm, fld)
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub ButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click
        Me.Field_cropsBindingSource.AddNew()
    End Sub

    Private Sub ButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDelete.Click
        If Me.Field_cropsBindingSource.Current IsNot Nothing Then Me.Field_cropsBindingSource.RemoveCurrent()
    End Sub

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Try
            Me.Validate()
            Me.Field_cropsBindingSource.EndEdit()
            Me.Field_cropsTableAdapter.Update(Me.Data.field_crops)
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub
End Class
