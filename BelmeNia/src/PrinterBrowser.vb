''' <summary>
''' A printer-selection dialog. The caller sets Printer, DefaultPrinter, MeterBlockLength and EOD
''' before showing it. Load lists the installed printers and preselects one. OK copies the controls
''' back into the fields that the properties return, while Cancel leaves them as the caller set
''' them. Blaster and OmitPOonThermal get their values only when OK is pressed.
''' </summary>
Public Class PrinterBrowser
    Dim dtPrinter1 As New DataTable
    Dim sDefaultPrinter As String
    Private _selectedPrinter As String
    Private _meterBlockLength As Int64
    Private _blaster As Boolean
    Private _eod As Boolean
    Private _omitPO As Boolean
    Public Property Printer() As String
        Get
            Return _selectedPrinter
        End Get
        Set(ByVal Value As String)
            _selectedPrinter = Value
        End Set
    End Property
    Public WriteOnly Property DefaultPrinter() As String
        Set(ByVal Value As String)
            sDefaultPrinter = Value
        End Set
    End Property
    ''' <summary>
    ''' The property is typed String but backed by a Boolean, so reads convert the Boolean to text
    ''' and writes go through VB's implicit String-to-Boolean conversion.
    ''' </summary>
    Public Property EOD() As String
        Get
            Return _eod
        End Get
        Set(ByVal value As String)
            _eod = value
        End Set
    End Property
    Public ReadOnly Property Blaster() As Boolean
        Get
            Return _blaster
        End Get

    End Property

    Public Property MeterBlockLength() As Int64
        Get
            Return _meterBlockLength
        End Get
        Set(ByVal Value As Int64)
            _meterBlockLength = Value
        End Set
    End Property
    Public ReadOnly Property OmitPOonThermal() As Boolean
        Get
            Return _omitPO
        End Get
    End Property
    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Try
            ' The implicit String-to-Int64 conversion throws InvalidCastException for text such as
            ' "abc" and OverflowException for values beyond Int64. Setting DialogResult to None
            ' keeps the dialog open so the user can correct the entry.
            _meterBlockLength = TextMeterBlockLength.Text
        Catch ex As Exception When TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
            MessageBox.Show("Please enter a valid whole number for the meter block length.", Me.Text)
            TextMeterBlockLength.Focus()
            Me.DialogResult = Windows.Forms.DialogResult.None
            Return
        End Try
        ' Because ValueMember is the "printer" column, SelectedValue is the printer name itself.
        _selectedPrinter = ComboPrinter.SelectedValue
        _blaster = CheckBlaster.Checked
        _eod = CheckEOD.Checked
        _omitPO = CheckOmitPO.Checked
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub PrinterBrowser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = "Printer Selection..."
        TextMeterBlockLength.Text = _meterBlockLength
        ' printer dropdown
        Call LoadPrinters()
        If sDefaultPrinter <> vbNullString Then ComboPrinter.SelectedValue = sDefaultPrinter
        ' This is applied after DefaultPrinter, so a printer passed in by the caller overrides the
        ' default.
        If _selectedPrinter <> vbNullString Then ComboPrinter.SelectedValue = _selectedPrinter

        ' Blaster and Omit PO start from saved settings, not from the caller; the EOD box shows
        ' the EOD value the caller passed in.
        CheckBlaster.Checked = My.Settings.blaster
        CheckOmitPO.Checked = My.Settings.omitPO
        CheckEOD.Checked = _eod
    End Sub
    Private Sub LoadPrinters()
        Dim dRow As DataRow
        Dim iTries As Integer
        Dim anotherPrinter As String
        Try
            dtPrinter1.Columns.Add("printer")
LoadPrinters:
            dtPrinter1.Rows.Clear()
            For Each anotherPrinter In System.Drawing.Printing.PrinterSettings.InstalledPrinters
                dRow = dtPrinter1.NewRow
                dRow("printer") = anotherPrinter
                dtPrinter1.Rows.Add(dRow)
            Next
            ComboPrinter.DataSource = dtPrinter1
            ComboPrinter.DisplayMember = "printer"
            ComboPrinter.ValueMember = "printer"
            ' If no printers are found, the enumeration is retried by jumping back to the label.
            ' iTries counts 1 to 5, giving six passes in total before an empty list is accepted.
            If dtPrinter1.Rows.Count = 0 And iTries <> 5 Then
                iTries = iTries + 1
                GoTo LoadPrinters
            End If
        Catch ex As Exception
            ' Any exception is passed to Helpers.ShowEx, and Load still continues to set the
            ' checkboxes.
            Helpers.ShowEx(ex, False, Nothing)
        End Try

    End Sub


End Class
