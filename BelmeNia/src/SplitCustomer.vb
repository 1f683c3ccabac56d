''' <summary>
''' On a split ticket, asks for the tran code, tran type, pay type and terms of each account after
''' the first. The terms start at the account's own.
''' </summary>
Public Class SplitCustomer
    ''' <summary>
    ''' Set through CustomerNumber before the form is shown, since Load reads it for the account's
    ''' name and terms.
    ''' </summary>
    Private _customer As Long
    Private _tranCode As String
    Private _tranType As String
    Private _payType As String
    Private _termCode As Integer

    Public WriteOnly Property CustomerNumber() As Long
        Set(ByVal value As Long)
            _customer = value
        End Set
    End Property

    ''' <summary>
    ''' This and the other three results stay Nothing until OK is clicked, so after Cancel they hold
    ''' nothing.
    ''' </summary>
    Public ReadOnly Property TranCode() As String
        Get
            Return _tranCode
        End Get
    End Property

    Public ReadOnly Property TranType() As String
        Get
            Return _tranType
        End Get
    End Property

    Public ReadOnly Property PayType() As String
        Get
            Return _payType
        End Get
    End Property

    Public ReadOnly Property TermCode() As Integer
        Get
            Return _termCode
        End Get
    End Property

    ''' <summary>
    ''' Fills the four lookup tables into a new data set, binds one combo to each, then picks the
    ''' defaults. On any failure the error is shown and the combos stay as far as they got.
    ''' </summary>
    Private Sub SplitCustomer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim d As New data
            Using ta As New dataTableAdapters.tran_codesTableAdapter
                ta.Fill(d.tran_codes)
            End Using
            Using ta As New dataTableAdapters.tran_typesTableAdapter
                ta.Fill(d.tran_types)
            End Using
            Using ta As New dataTableAdapters.pay_typesTableAdapter
                ta.Fill(d.pay_types)
            End Using
            Using ta As New dataTableAdapters.term_codesTableAdapter
                ta.Fill(d.term_codes)
            End Using
            Bind(ComboTranCode, d.tran_codes, "tc_desc", "tc_code")
            Bind(ComboTranType, d.tran_types, "tt_desc", "tt_type")
            Bind(ComboPayType, d.pay_types, "pt_desc", "pt_type")
            Bind(ComboTerm, d.term_codes, "tc_desc", "tc_code")
            Dim a As New AccountInfo(_customer)
            LabelCustomer.Text = String.Format("Account {0} {1}", _customer, a.LookupName)
            ' Defaults are tran code 2 and tran type "R", with no pay type chosen.
            ComboTranCode.SelectedValue = 2
            ComboTranType.SelectedValue = "R"
            ComboPayType.SelectedIndex = -1
            ' A term code of 0 means the account has none of its own, so the term code from the
            ' settings is used. For example, an account with term 3 selects 3.
            If a.TermCode <> 0 Then ComboTerm.SelectedValue = a.TermCode Else ComboTerm.SelectedValue = My.Settings.TermCode
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The display and value names are columns of the bound table. SelectedValue, used in Load and
    ''' OK, reads the value column.
    ''' </summary>
    Private Sub Bind(ByVal combo As ComboBox, ByVal table As DataTable, ByVal display As String, ByVal value As String)
        combo.DataSource = table
        combo.DisplayMember = display
        combo.ValueMember = value
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        _tranCode = CStr(ComboTranCode.SelectedValue)
        _tranType = CStr(ComboTranType.SelectedValue)
        ' With no pay type chosen, the result is an empty string rather than Nothing.
        _payType = If(ComboPayType.SelectedIndex = -1, "", CStr(ComboPayType.SelectedValue))
        ' If no term is selected, SelectedValue is Nothing and CInt gives 0, the same "no terms"
        ' value tested in Load.
        _termCode = CInt(ComboTerm.SelectedValue)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
