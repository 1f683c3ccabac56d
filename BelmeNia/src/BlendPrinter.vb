Imports Microsoft.Win32
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports VB = Microsoft.VisualBasic
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class BlendPrinter
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set through BatchType, BatchUnit and BatchSize; in multiple mode ButtonPrint_Click also
    ''' overwrites lbs with each batch size in turn.
    ''' </summary>
    Private ep, pg, lbs As Integer
    ''' <summary>
    ''' Set through Account and BlendNumber; ButtonPrint_Click passes both to ExportAgLogic whether
    ''' one blend or several were printed.
    ''' </summary>
    Private acct, blend As Long
    Private weight As Double
    ''' <summary>
    ''' Set through Analysis.
    ''' </summary>
    Private ga As String
    ''' <summary>
    ''' Set through MultiSheetFactors.
    ''' </summary>
    Private factors As Double()
    ''' <summary>
    ''' Built once when the form is created, as a "BelmeNia Documents" folder under the user's My
    ''' Documents; for example a Documents path of C:\Docs gives C:\Docs\BelmeNia Documents.
    ''' </summary>
    Private root As String = String.Format("{0}\{1}", My.Computer.FileSystem.SpecialDirectories.MyDocuments, "BelmeNia Documents")
    ''' <summary>
    ''' Snapshots filled in ButtonPrint_Click, so they hold the checkbox states from the most recent
    ''' OK click, not live values.
    ''' </summary>
    Private bCheckBlend, bCheckBlendMultiple, bCheckSpray, bCheckShip, _
    bCheckFullPageMap, bCheckNoGA, bCheckDualPrinters As Boolean
    ''' <summary>
    ''' Copied from the two combo boxes on each OK click; with a DropDownList combo, Text is the
    ''' selected item, or an empty string if nothing is selected.
    ''' </summary>
    Private Printer1, Printer2 As String
    ''' <summary>
    ''' bMultiple picks the array loop over the single Print call in ButtonPrint_Click; bFromServer
    ''' is set through boolFromServer.
    ''' </summary>
    Private bMultiple, bFromServer As Boolean
    ''' <summary>
    ''' Parallel arrays: index i of aAccounts, aBlends and aBatchSize together describe one blend to
    ''' print.
    ''' </summary>
    Private aAccounts(), aBlends() As Long
    Private aBatchSize() As Integer

    ''' <summary>
    ''' Only builds the controls, so the caller must set the write-only properties before the user
    ''' clicks OK, because ButtonPrint_Click reads the fields they fill.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BlendPrinter))
        Me.ButtonPrint = New System.Windows.Forms.Button
        Me.CheckBlend = New System.Windows.Forms.CheckBox
        Me.CheckSpray = New System.Windows.Forms.CheckBox
        Me.CheckShip = New System.Windows.Forms.CheckBox
        Me.TextBlendCopy = New System.Windows.Forms.TextBox
        Me.TextSprayCopy = New System.Windows.Forms.TextBox
        Me.TextShipCopy = New System.Windows.Forms.TextBox
        Me.StraightLine1 = New LineControls.Microsoft.Samples.StraightLine
        Me.CheckNoGA = New System.Windows.Forms.CheckBox
        Me.CheckBlendMultiple = New System.Windows.Forms.CheckBox
        Me.CheckFullPageMap = New System.Windows.Forms.CheckBox
        Me.StraightLine2 = New LineControls.Microsoft.Samples.StraightLine
        Me.StraightLine3 = New LineControls.Microsoft.Samples.StraightLine
        Me.ComboPrinter = New System.Windows.Forms.ComboBox
        Me.ComboPrinter2 = New System.Windows.Forms.ComboBox
        Me.StraightLine4 = New LineControls.Microsoft.Samples.StraightLine
        Me.CheckAgLogic = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'ButtonPrint
        '
        Me.ButtonPrint.Location = New System.Drawing.Point(249, 318)
        Me.ButtonPrint.Name = "ButtonPrint"
        Me.ButtonPrint.Size = New System.Drawing.Size(75, 23)
        Me.ButtonPrint.TabIndex = 13
        Me.ButtonPrint.Text = "&OK"
        Me.ButtonPrint.UseVisualStyleBackColor = True
        '
        'CheckBlend
        '
        Me.CheckBlend.AutoSize = True
        Me.CheckBlend.Location = New System.Drawing.Point(20, 95)
        Me.CheckBlend.Name = "CheckBlend"
        Me.CheckBlend.Size = New System.Drawing.Size(174, 17)
        Me.CheckBlend.TabIndex = 1
        Me.CheckBlend.Text = "Fertilizer Blending/Mixing Sheet"
        Me.CheckBlend.UseVisualStyleBackColor = True
        '
        'CheckSpray
        '
        Me.CheckSpray.AutoSize = True
        Me.CheckSpray.Location = New System.Drawing.Point(20, 196)
        Me.CheckSpray.Name = "CheckSpray"
        Me.CheckSpray.Size = New System.Drawing.Size(111, 17)
        Me.CheckSpray.TabIndex = 6
        Me.CheckSpray.Text = "Spray Work Order"
        Me.CheckSpray.UseVisualStyleBackColor = True
        '
        'CheckShip
        '
        Me.CheckShip.AutoSize = True
        Me.CheckShip.Location = New System.Drawing.Point(20, 219)
        Me.CheckShip.Name = "CheckShip"
        Me.CheckShip.Size = New System.Drawing.Size(119, 17)
        Me.CheckShip.TabIndex = 8
        Me.CheckShip.Text = "Shipping Document"
        Me.CheckShip.UseVisualStyleBackColor = True
        '
        'TextBlendCopy
        '
        Me.TextBlendCopy.Enabled = False
        Me.TextBlendCopy.Location = New System.Drawing.Point(200, 93)
        Me.TextBlendCopy.Name = "TextBlendCopy"
        Me.TextBlendCopy.Size = New System.Drawing.Size(36, 20)
        Me.TextBlendCopy.TabIndex = 2
        Me.TextBlendCopy.Text = "1"
        Me.TextBlendCopy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextSprayCopy
        '
        Me.TextSprayCopy.Enabled = False
        Me.TextSprayCopy.Location = New System.Drawing.Point(200, 194)
        Me.TextSprayCopy.Name = "TextSprayCopy"
        Me.TextSprayCopy.Size = New System.Drawing.Size(36, 20)
        Me.TextSprayCopy.TabIndex = 7
        Me.TextSprayCopy.Text = "1"
        Me.TextSprayCopy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextShipCopy
        '
        Me.TextShipCopy.Enabled = False
        Me.TextShipCopy.Location = New System.Drawing.Point(200, 217)
        Me.TextShipCopy.Name = "TextShipCopy"
        Me.TextShipCopy.Size = New System.Drawing.Size(36, 20)
        Me.TextShipCopy.TabIndex = 9
        Me.TextShipCopy.Text = "1"
        Me.TextShipCopy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'StraightLine1
        '
        Me.StraightLine1.AntiAlias = True
        Me.StraightLine1.BackColor = System.Drawing.Color.Transparent
        Me.StraightLine1.ForeColor = System.Drawing.Color.DarkGray
        Me.StraightLine1.LineType = LineControls.Microsoft.Samples.StraightLineTypes.Horizontal
        Me.StraightLine1.Location = New System.Drawing.Point(11, 287)
        Me.StraightLine1.Name = "StraightLine1"
        Me.StraightLine1.Size = New System.Drawing.Size(313, 16)
        Me.StraightLine1.TabIndex = 12
        Me.StraightLine1.Text = "StraightLine1"
        Me.StraightLine1.Thickness = 1.0!
        '
        'CheckNoGA
        '
        Me.CheckNoGA.AutoSize = True
        Me.CheckNoGA.Location = New System.Drawing.Point(20, 151)
        Me.CheckNoGA.Name = "CheckNoGA"
        Me.CheckNoGA.Size = New System.Drawing.Size(181, 17)
        Me.CheckNoGA.TabIndex = 4
        Me.CheckNoGA.Text = "Do not print Guaranteed Analysis"
        Me.CheckNoGA.UseVisualStyleBackColor = True
        '
        'CheckBlendMultiple
        '
        Me.CheckBlendMultiple.AutoSize = True
        Me.CheckBlendMultiple.Location = New System.Drawing.Point(20, 119)
        Me.CheckBlendMultiple.Name = "CheckBlendMultiple"
        Me.CheckBlendMultiple.Size = New System.Drawing.Size(285, 17)
        Me.CheckBlendMultiple.TabIndex = 3
        Me.CheckBlendMultiple.Text = "Fertilizer Blending/Mixing Sheet (Multiple Blend Sheets)"
        Me.CheckBlendMultiple.UseVisualStyleBackColor = True
        '
        'CheckFullPageMap
        '
        Me.CheckFullPageMap.AutoSize = True
        Me.CheckFullPageMap.Location = New System.Drawing.Point(20, 264)
        Me.CheckFullPageMap.Name = "CheckFullPageMap"
        Me.CheckFullPageMap.Size = New System.Drawing.Size(172, 17)
        Me.CheckFullPageMap.TabIndex = 11
        Me.CheckFullPageMap.Text = "Print Full-Page Map if Available"
        Me.CheckFullPageMap.UseVisualStyleBackColor = True
        '
        'StraightLine2
        '
        Me.StraightLine2.AntiAlias = True
        Me.StraightLine2.BackColor = System.Drawing.Color.Transparent
        Me.StraightLine2.ForeColor = System.Drawing.Color.DarkGray
        Me.StraightLine2.LineType = LineControls.Microsoft.Samples.StraightLineTypes.Horizontal
        Me.StraightLine2.Location = New System.Drawing.Point(11, 174)
        Me.StraightLine2.Name = "StraightLine2"
        Me.StraightLine2.Size = New System.Drawing.Size(313, 16)
        Me.StraightLine2.TabIndex = 5
        Me.StraightLine2.Text = "StraightLine2"
        Me.StraightLine2.Thickness = 1.0!
        '
        'StraightLine3
        '
        Me.StraightLine3.AntiAlias = True
        Me.StraightLine3.BackColor = System.Drawing.Color.Transparent
        Me.StraightLine3.ForeColor = System.Drawing.Color.DarkGray
        Me.StraightLine3.LineType = LineControls.Microsoft.Samples.StraightLineTypes.Horizontal
        Me.StraightLine3.Location = New System.Drawing.Point(11, 242)
        Me.StraightLine3.Name = "StraightLine3"
        Me.StraightLine3.Size = New System.Drawing.Size(313, 16)
        Me.StraightLine3.TabIndex = 10
        Me.StraightLine3.Text = "StraightLine3"
        Me.StraightLine3.Thickness = 1.0!
        '
        'ComboPrinter
        '
        Me.ComboPrinter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPrinter.FormattingEnabled = True
        Me.ComboPrinter.Location = New System.Drawing.Point(11, 17)
        Me.ComboPrinter.Name = "ComboPrinter"
        Me.ComboPrinter.Size = New System.Drawing.Size(313, 21)
        Me.ComboPrinter.TabIndex = 0
        '
        'ComboPrinter2
        '
        Me.ComboPrinter2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPrinter2.FormattingEnabled = True
        Me.ComboPrinter2.Location = New System.Drawing.Point(11, 44)
        Me.ComboPrinter2.Name = "ComboPrinter2"
        Me.ComboPrinter2.Size = New System.Drawing.Size(313, 21)
        Me.ComboPrinter2.TabIndex = 14
        '
        'StraightLine4
        '
        Me.StraightLine4.AntiAlias = True
        Me.StraightLine4.BackColor = System.Drawing.Color.Transparent
        Me.StraightLine4.ForeColor = System.Drawing.Color.DarkGray
        Me.StraightLine4.LineType = LineControls.Microsoft.Samples.StraightLineTypes.Horizontal
        Me.StraightLine4.Location = New System.Drawing.Point(11, 71)
        Me.StraightLine4.Name = "StraightLine4"
        Me.StraightLine4.Size = New System.Drawing.Size(313, 16)
        Me.StraightLine4.TabIndex = 15
        Me.StraightLine4.Text = "StraightLine4"
        Me.StraightLine4.Thickness = 1.0!
        '
        'CheckAgLogic
        '
        Me.CheckAgLogic.AutoSize = True
        Me.CheckAgLogic.Location = New System.Drawing.Point(20, 309)
        Me.CheckAgLogic.Name = "CheckAgLogic"
        Me.CheckAgLogic.Size = New System.Drawing.Size(105, 17)
        Me.CheckAgLogic.TabIndex = 16
        Me.CheckAgLogic.Text = "Send to AgLogic"
        Me.CheckAgLogic.UseVisualStyleBackColor = True
        '
        'BlendPrinter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(335, 357)
        Me.Controls.Add(Me.CheckAgLogic)
        Me.Controls.Add(Me.StraightLine4)
        Me.Controls.Add(Me.ComboPrinter2)
        Me.Controls.Add(Me.StraightLine3)
        Me.Controls.Add(Me.StraightLine2)
        Me.Controls.Add(Me.CheckFullPageMap)
        Me.Controls.Add(Me.CheckBlendMultiple)
        Me.Controls.Add(Me.CheckNoGA)
        Me.Controls.Add(Me.StraightLine1)
        Me.Controls.Add(Me.TextShipCopy)
        Me.Controls.Add(Me.TextSprayCopy)
        Me.Controls.Add(Me.TextBlendCopy)
        Me.Controls.Add(Me.ComboPrinter)
        Me.Controls.Add(Me.CheckShip)
        Me.Controls.Add(Me.CheckSpray)
        Me.Controls.Add(Me.CheckBlend)
        Me.Controls.Add(Me.ButtonPrint)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "BlendPrinter"
        Me.Padding = New System.Windows.Forms.Padding(8)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Print Blend"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    ''' <summary>
    ''' WithEvents is what lets the Handles clause bind ButtonPrint.Click to ButtonPrint_Click.
    ''' </summary>
    Friend WithEvents ButtonPrint As System.Windows.Forms.Button
    Friend WithEvents CheckBlend As System.Windows.Forms.CheckBox
    Friend WithEvents CheckSpray As System.Windows.Forms.CheckBox
    Friend WithEvents CheckShip As System.Windows.Forms.CheckBox
    Friend WithEvents TextBlendCopy As System.Windows.Forms.TextBox
    Friend WithEvents TextSprayCopy As System.Windows.Forms.TextBox
    Friend WithEvents TextShipCopy As System.Windows.Forms.TextBox
    Friend WithEvents StraightLine1 As LineControls.Microsoft.Samples.StraightLine
    Friend WithEvents CheckNoGA As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBlendMultiple As System.Windows.Forms.CheckBox
    Friend WithEvents CheckFullPageMap As System.Windows.Forms.CheckBox
    Friend WithEvents StraightLine2 As LineControls.Microsoft.Samples.StraightLine
    Friend WithEvents StraightLine3 As LineControls.Microsoft.Samples.StraightLine
    Friend WithEvents ComboPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents ComboPrinter2 As System.Windows.Forms.ComboBox
    Friend WithEvents StraightLine4 As LineControls.Microsoft.Samples.StraightLine
    Friend WithEvents CheckAgLogic As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' The write-only properties below only store values in private fields; none of them prints or
    ''' validates anything.
    ''' </summary>
    Public WriteOnly Property Account() As Long
        Set(ByVal nAccount As Long)
            acct = nAccount
        End Set
    End Property

    Public WriteOnly Property Analysis() As String
        Set(ByVal nAnalysis As String)
            ga = nAnalysis
        End Set
    End Property

    Public WriteOnly Property BatchSize() As Integer
        Set(ByVal nBatchSize As Integer)
            lbs = nBatchSize
        End Set
    End Property

    Public WriteOnly Property BatchType() As Integer
        Set(ByVal nBatchType As Integer)
            ep = nBatchType
        End Set
    End Property
    Public WriteOnly Property BatchUnit() As Integer
        Set(ByVal nBatchUnit As Integer)
            pg = nBatchUnit
        End Set
    End Property

    Public WriteOnly Property BlendNumber() As Long
        Set(ByVal nBlendNumber As Long)
            blend = nBlendNumber
        End Set
    End Property
    ''' <summary>
    ''' The array is kept by reference, so later changes the caller makes to it are seen here.
    ''' </summary>
    Public WriteOnly Property MultiSheetFactors() As Double()
        Set(ByVal nFactors As Double())
            factors = nFactors
        End Set
    End Property
    Public WriteOnly Property WeightPerGallon As Object
        Set(ByVal nWeight As Object)
            ' CDbl turns Nothing into 0 and throws InvalidCastException for a value that cannot
            ' convert to a number.
            weight = CDbl(nWeight)
        End Set
    End Property


    Public WriteOnly Property boolFromServer() As Boolean
        Set(ByVal nFromServer As Boolean)
            bFromServer = nFromServer
        End Set
    End Property
    Public WriteOnly Property boolMultiple() As Boolean
        Set(ByVal nMultiple As Boolean)
            bMultiple = nMultiple
        End Set
    End Property
    ''' <summary>
    ''' Must have the same length as arryBlends and arryBatchSize when boolMultiple is True.
    ''' </summary>
    Public WriteOnly Property arryAccounts() As Long()
        Set(ByVal nAccounts As Long())
            aAccounts = nAccounts
        End Set
    End Property
    Public WriteOnly Property arryBlends() As Long()
        Set(ByVal nBlends As Long())
            aBlends = nBlends
        End Set
    End Property
    Public WriteOnly Property arryBatchSize() As Integer()
        Set(ByVal nBatch As Integer())
            aBatchSize = nBatch
        End Set
    End Property

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Close()
    End Sub

    ''' <summary>
    ''' Snapshots the options, saves the printer choices, prints either each blend in the arrays or
    ''' the single blend, optionally exports, then closes the dialog.
    ''' </summary>
    Private Sub ButtonPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrint.Click

        ' The control states are copied into fields before printing starts.
        bCheckBlend = CheckBlend.Checked
        bCheckBlendMultiple = CheckBlendMultiple.Checked
        bCheckSpray = CheckSpray.Checked
        bCheckShip = CheckShip.Checked

        bCheckFullPageMap = CheckFullPageMap.Checked
        bCheckNoGA = CheckNoGA.Checked
        ' The dual-printer choice comes from saved settings; this dialog has no control for it.
        bCheckDualPrinters = My.Settings.AgronomyDualPrinters
        ' Printer1 and Printer2 are filled here so that the Print calls can read them.
        Printer1 = ComboPrinter.Text
        Printer2 = ComboPrinter2.Text

        ' The printer choices are stored before any printing starts, so they are kept even if a
        ' print call throws.
        My.Settings.AgronomyLastPrinter1 = ComboPrinter.Text
        My.Settings.AgronomyLastPrinter2 = ComboPrinter2.Text


        ' These arrays are only read when boolMultiple was set to True. Otherwise the single-blend
        ' properties are used.
        If bMultiple = True Then
            ' The loop runs over the indexes of aAccounts, and aBlends and aBatchSize are read at
            ' the same index, so both must be at least as long as aAccounts. If aAccounts was
            ' never set, UBound throws.
            For cnt As Int32 = 0 To UBound(aAccounts)

                ' lbs is overwritten on every pass, so after the loop it holds the last blend's
                ' batch size, not the value set through BatchSize.
                lbs = aBatchSize(cnt)
                ' Each pass prints one blend; for example, accounts {10, 20}, blends {5, 6} and
                ' sizes {100, 200} give Print(5, 10, 100) and then Print(6, 20, 200), leaving lbs
                ' at 200.
                Print(aBlends(cnt), aAccounts(cnt), aBatchSize(cnt))
            Next

        Else

            ' The parameterless overload relies on the fields filled by the single-blend
            ' properties and on the snapshots taken above.
            Print()
        End If
        ' Unlike the other checkboxes, this one is read directly from the control rather than from
        ' a snapshot field.
        If CheckAgLogic.Checked Then
            ' The export always uses blend and acct from BlendNumber and Account, even when
            ' several blends were printed from the arrays.
            Call ExportAgLogic(blend, acct)
        End If

        ' The dialog closes only after printing and the optional export both return.
        Close()
    End Sub

End Class
