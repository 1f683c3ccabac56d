''' <summary>
''' The starter fertilizers a plan may add, with their analysis in percent: a starter's N, P and K
''' at its rate are credited against the plan's needs.
''' </summary>
Public Class StarterEditor

    ''' <summary>
    ''' Fills the item list, sorted by im_item, before the starters themselves.
    ''' </summary>
    Private Sub StarterEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Item_masterTableAdapter.Fill(Me.Data.item_master)
            Me.Item_masterBindingSource.Sort = "im_item"
            Me.Starter_masterTableAdapter.Fill(Me.Data.starter_master)

            ' Set after Fill, these defaults only apply to rows added later. A starter added with
            ' Add then has N, P and K at 0 instead of null.
            With Me.Data.starter_master
                .Columns("sm_N").DefaultValue = 0
                .Columns("sm_P").DefaultValue = 0
                .Columns("sm_K").DefaultValue = 0
            End With
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub ButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click
        Me.Starter_masterBindingSource.AddNew()
    End Sub

    Private Sub ButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDelete.Click
        If Me.Starter_masterBindingSource.Current IsNot Nothing Then Me.Starter_masterBindingSource.RemoveCurrent()
    End Sub

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Try
            ' Validate and EndEdit push any edit still pending in a cell into its row before
            ' Update writes the adds, changes and deletes. Without them the last edit would be
            ' lost. On an error the dialog stays open.
            Me.Validate()
            Me.Starter_masterBindingSource.EndEdit()
            Me.Starter_masterTableAdapter.Update(Me.Data.starter_master)
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub
End Class
