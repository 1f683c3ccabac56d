Partial Public Class RemoteInvoicing
    Inherits System.Windows.Forms.Form

    Private Sub TotalSplits()

        Dim Total As Double
        Dim Row As DataRow

        ' Deleted rows and null sd_percent values are skipped; any other failure is swallowed,
        ' and the previous total and error stay on screen.
        Try

            For Each Row In Invoice.Tables("split_detail").Rows
                If Row.RowState <> DataRowState.Deleted AndAlso Not IsDBNull(Row("sd_percent")) Then
                    Total += Row("sd_percent")
                End If
            Next

            Me.TextSplitTotal.Text = FormatNumber(Total, 4)

            ' The check reads the rounded text, so a total of 99.99999 shows as 100.0000 and
            ' passes.
            If Me.TextSplitTotal.Text <> 100 Then

                Me.ErrPro.SetError(Me.TextSplitTotal, "Total percent must be equal to 100.")

            Else

                Me.ErrPro.SetError(Me.TextSplitTotal, Nothing)

            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub ComboTaxCode_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboTaxCode.DropDown
        Me.ComboTaxCode.AutoCompleteMode = AutoCompleteMode.None
        Me.ComboTaxCode.DropDownWidth = 195
    End Sub

End Class
