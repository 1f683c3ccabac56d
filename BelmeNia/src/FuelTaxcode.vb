''' <summary>
''' Picks the tax code for the fuel surcharge line from the local tax codes.
''' </summary>
Public Class FuelTaxcode
    Private _taxcode As String

    ''' <summary>The chosen code, or Nothing when the dialog was cancelled.</summary>
    Public ReadOnly Property taxcode() As String
        Get
            Return _taxcode
        End Get
    End Property

    Private Sub FuelTaxcode_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim codes As New data.tax_codesDataTable
            Using ta As New dataTableAdapters.tax_codesTableAdapter
                ta.Fill(codes)
            End Using
            ComboTaxCode.DataSource = codes
            ComboTaxCode.DisplayMember = "tc_desc"
            ComboTaxCode.ValueMember = "tc_code"
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        _taxcode = CStr(ComboTaxCode.SelectedValue)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
