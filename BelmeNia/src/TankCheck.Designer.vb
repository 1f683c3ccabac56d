<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TankCheck
    Inherits System.Windows.Forms.Form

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
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LabelAccount = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LabelTank = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabInspection = New System.Windows.Forms.TabPage()
        Me.TabRegulators = New System.Windows.Forms.TabPage()
        Me.TabLeakTest = New System.Windows.Forms.TabPage()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LabelCheckTank = New System.Windows.Forms.Label()
        Me.CheckTank = New System.Windows.Forms.CheckBox()
        Me.DateTank = New System.Windows.Forms.DateTimePicker()
        Me.TextSTank = New System.Windows.Forms.TextBox()
        Me.LabelCheckPaint = New System.Windows.Forms.Label()
        Me.CheckPaint = New System.Windows.Forms.CheckBox()
        Me.DatePaint = New System.Windows.Forms.DateTimePicker()
        Me.TextSPaint = New System.Windows.Forms.TextBox()
        Me.LabelCheckGauge = New System.Windows.Forms.Label()
        Me.CheckGauge = New System.Windows.Forms.CheckBox()
        Me.DateGauge = New System.Windows.Forms.DateTimePicker()
        Me.TextSGauge = New System.Windows.Forms.TextBox()
        Me.LabelCheckFittings = New System.Windows.Forms.Label()
        Me.CheckFittings = New System.Windows.Forms.CheckBox()
        Me.DateFittings = New System.Windows.Forms.DateTimePicker()
        Me.TextSFittings = New System.Windows.Forms.TextBox()
        Me.LabelCheckPigtails = New System.Windows.Forms.Label()
        Me.CheckPigtails = New System.Windows.Forms.CheckBox()
        Me.DatePigtails = New System.Windows.Forms.DateTimePicker()
        Me.TextSPigtails = New System.Windows.Forms.TextBox()
        Me.LabelCheckRelief = New System.Windows.Forms.Label()
        Me.CheckRelief = New System.Windows.Forms.CheckBox()
        Me.DateRelief = New System.Windows.Forms.DateTimePicker()
        Me.TextSRelief = New System.Windows.Forms.TextBox()
        Me.LabelCheckLeak = New System.Windows.Forms.Label()
        Me.CheckLeak = New System.Windows.Forms.CheckBox()
        Me.DateLeak = New System.Windows.Forms.DateTimePicker()
        Me.TextSLeak = New System.Windows.Forms.TextBox()
        Me.LabelCheckAnode = New System.Windows.Forms.Label()
        Me.CheckAnode = New System.Windows.Forms.CheckBox()
        Me.DateAnode = New System.Windows.Forms.DateTimePicker()
        Me.TextSAnode = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DateGasCheck = New System.Windows.Forms.DateTimePicker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextMeter = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextMeterCode = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextMonitor = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextControl = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextRegSerial1 = New System.Windows.Forms.TextBox()
        Me.DateReg1 = New System.Windows.Forms.DateTimePicker()
        Me.DateRegCheck1 = New System.Windows.Forms.DateTimePicker()
        Me.TextRegSerial2 = New System.Windows.Forms.TextBox()
        Me.DateReg2 = New System.Windows.Forms.DateTimePicker()
        Me.DateRegCheck2 = New System.Windows.Forms.DateTimePicker()
        Me.TextRegSerial3 = New System.Windows.Forms.TextBox()
        Me.DateReg3 = New System.Windows.Forms.DateTimePicker()
        Me.DateRegCheck3 = New System.Windows.Forms.DateTimePicker()
        Me.TextRegSerial4 = New System.Windows.Forms.TextBox()
        Me.DateReg4 = New System.Windows.Forms.DateTimePicker()
        Me.DateRegCheck4 = New System.Windows.Forms.DateTimePicker()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextHPRead = New System.Windows.Forms.TextBox()
        Me.DateHP = New System.Windows.Forms.DateTimePicker()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextLPRead = New System.Windows.Forms.TextBox()
        Me.DateLP = New System.Windows.Forms.DateTimePicker()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.DateStart = New System.Windows.Forms.DateTimePicker()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.DateEnd = New System.Windows.Forms.DateTimePicker()
        Me.CheckPressureHeld = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TextDOT = New System.Windows.Forms.TextBox()
        Me.DateDOT = New System.Windows.Forms.DateTimePicker()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.DateUnderground = New System.Windows.Forms.DateTimePicker()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.data = New BelmeNia.data()
        Me.Tank_masterTableAdapter = New BelmeNia.dataTableAdapters.tank_masterTableAdapter()
        Me.Tank_master2TableAdapter = New BelmeNia.dataTableAdapters.tank_master2TableAdapter()
        Me.TabControl1.SuspendLayout()
        Me.TabInspection.SuspendLayout()
        Me.TabRegulators.SuspendLayout()
        Me.TabLeakTest.SuspendLayout()
        CType(Me.data, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Account:"
        '
        'LabelAccount
        '
        Me.LabelAccount.AutoSize = True
        Me.LabelAccount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAccount.Location = New System.Drawing.Point(70, 12)
        Me.LabelAccount.Name = "LabelAccount"
        Me.LabelAccount.Size = New System.Drawing.Size(0, 13)
        Me.LabelAccount.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Tank:"
        '
        'LabelTank
        '
        Me.LabelTank.AutoSize = True
        Me.LabelTank.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTank.Location = New System.Drawing.Point(70, 32)
        Me.LabelTank.Name = "LabelTank"
        Me.LabelTank.Size = New System.Drawing.Size(0, 13)
        Me.LabelTank.TabIndex = 3
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabInspection)
        Me.TabControl1.Controls.Add(Me.TabRegulators)
        Me.TabControl1.Controls.Add(Me.TabLeakTest)
        Me.TabControl1.Location = New System.Drawing.Point(12, 56)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(496, 300)
        Me.TabControl1.TabIndex = 4
        '
        'TabInspection
        '
        Me.TabInspection.Location = New System.Drawing.Point(4, 22)
        Me.TabInspection.Name = "TabInspection"
        Me.TabInspection.Padding = New System.Windows.Forms.Padding(3)
        Me.TabInspection.Size = New System.Drawing.Size(488, 274)
        Me.TabInspection.TabIndex = 0
        Me.TabInspection.Text = "Inspection"
        Me.TabInspection.UseVisualStyleBackColor = True
        Me.TabInspection.Controls.Add(Me.Label3)
        Me.TabInspection.Controls.Add(Me.Label4)
        Me.TabInspection.Controls.Add(Me.Label5)
        Me.TabInspection.Controls.Add(Me.LabelCheckTank)
        Me.TabInspection.Controls.Add(Me.CheckTank)
        Me.TabInspection.Controls.Add(Me.DateTank)
        Me.TabInspection.Controls.Add(Me.TextSTank)
        Me.TabInspection.Controls.Add(Me.LabelCheckPaint)
        Me.TabInspection.Controls.Add(Me.CheckPaint)
        Me.TabInspection.Controls.Add(Me.DatePaint)
        Me.TabInspection.Controls.Add(Me.TextSPaint)
        Me.TabInspection.Controls.Add(Me.LabelCheckGauge)
        Me.TabInspection.Controls.Add(Me.CheckGauge)
        Me.TabInspection.Controls.Add(Me.DateGauge)
        Me.TabInspection.Controls.Add(Me.TextSGauge)
        Me.TabInspection.Controls.Add(Me.LabelCheckFittings)
        Me.TabInspection.Controls.Add(Me.CheckFittings)
        Me.TabInspection.Controls.Add(Me.DateFittings)
        Me.TabInspection.Controls.Add(Me.TextSFittings)
        Me.TabInspection.Controls.Add(Me.LabelCheckPigtails)
        Me.TabInspection.Controls.Add(Me.CheckPigtails)
        Me.TabInspection.Controls.Add(Me.DatePigtails)
        Me.TabInspection.Controls.Add(Me.TextSPigtails)
        Me.TabInspection.Controls.Add(Me.LabelCheckRelief)
        Me.TabInspection.Controls.Add(Me.CheckRelief)
        Me.TabInspection.Controls.Add(Me.DateRelief)
        Me.TabInspection.Controls.Add(Me.TextSRelief)
        Me.TabInspection.Controls.Add(Me.LabelCheckLeak)
        Me.TabInspection.Controls.Add(Me.CheckLeak)
        Me.TabInspection.Controls.Add(Me.DateLeak)
        Me.TabInspection.Controls.Add(Me.TextSLeak)
        Me.TabInspection.Controls.Add(Me.LabelCheckAnode)
        Me.TabInspection.Controls.Add(Me.CheckAnode)
        Me.TabInspection.Controls.Add(Me.DateAnode)
        Me.TabInspection.Controls.Add(Me.TextSAnode)
        '
        'TabRegulators
        '
        Me.TabRegulators.Location = New System.Drawing.Point(4, 22)
        Me.TabRegulators.Name = "TabRegulators"
        Me.TabRegulators.Padding = New System.Windows.Forms.Padding(3)
        Me.TabRegulators.Size = New System.Drawing.Size(488, 274)
        Me.TabRegulators.TabIndex = 1
        Me.TabRegulators.Text = "Regulators"
        Me.TabRegulators.UseVisualStyleBackColor = True
        Me.TabRegulators.Controls.Add(Me.Label6)
        Me.TabRegulators.Controls.Add(Me.DateGasCheck)
        Me.TabRegulators.Controls.Add(Me.Label7)
        Me.TabRegulators.Controls.Add(Me.TextMeter)
        Me.TabRegulators.Controls.Add(Me.Label8)
        Me.TabRegulators.Controls.Add(Me.TextMeterCode)
        Me.TabRegulators.Controls.Add(Me.Label9)
        Me.TabRegulators.Controls.Add(Me.TextMonitor)
        Me.TabRegulators.Controls.Add(Me.Label10)
        Me.TabRegulators.Controls.Add(Me.TextControl)
        Me.TabRegulators.Controls.Add(Me.Label11)
        Me.TabRegulators.Controls.Add(Me.Label12)
        Me.TabRegulators.Controls.Add(Me.Label13)
        Me.TabRegulators.Controls.Add(Me.TextRegSerial1)
        Me.TabRegulators.Controls.Add(Me.DateReg1)
        Me.TabRegulators.Controls.Add(Me.DateRegCheck1)
        Me.TabRegulators.Controls.Add(Me.TextRegSerial2)
        Me.TabRegulators.Controls.Add(Me.DateReg2)
        Me.TabRegulators.Controls.Add(Me.DateRegCheck2)
        Me.TabRegulators.Controls.Add(Me.TextRegSerial3)
        Me.TabRegulators.Controls.Add(Me.DateReg3)
        Me.TabRegulators.Controls.Add(Me.DateRegCheck3)
        Me.TabRegulators.Controls.Add(Me.TextRegSerial4)
        Me.TabRegulators.Controls.Add(Me.DateReg4)
        Me.TabRegulators.Controls.Add(Me.DateRegCheck4)
        '
        'TabLeakTest
        '
        Me.TabLeakTest.Location = New System.Drawing.Point(4, 22)
        Me.TabLeakTest.Name = "TabLeakTest"
        Me.TabLeakTest.Padding = New System.Windows.Forms.Padding(3)
        Me.TabLeakTest.Size = New System.Drawing.Size(488, 274)
        Me.TabLeakTest.TabIndex = 2
        Me.TabLeakTest.Text = "Leak Test"
        Me.TabLeakTest.UseVisualStyleBackColor = True
        Me.TabLeakTest.Controls.Add(Me.Label14)
        Me.TabLeakTest.Controls.Add(Me.TextHPRead)
        Me.TabLeakTest.Controls.Add(Me.DateHP)
        Me.TabLeakTest.Controls.Add(Me.Label15)
        Me.TabLeakTest.Controls.Add(Me.TextLPRead)
        Me.TabLeakTest.Controls.Add(Me.DateLP)
        Me.TabLeakTest.Controls.Add(Me.Label16)
        Me.TabLeakTest.Controls.Add(Me.DateStart)
        Me.TabLeakTest.Controls.Add(Me.Label17)
        Me.TabLeakTest.Controls.Add(Me.DateEnd)
        Me.TabLeakTest.Controls.Add(Me.CheckPressureHeld)
        Me.TabLeakTest.Controls.Add(Me.Label18)
        Me.TabLeakTest.Controls.Add(Me.TextDOT)
        Me.TabLeakTest.Controls.Add(Me.DateDOT)
        Me.TabLeakTest.Controls.Add(Me.Label19)
        Me.TabLeakTest.Controls.Add(Me.DateUnderground)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(120, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Passed"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(180, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(76, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Date Checked"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(320, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Status Code"
        '
        'LabelCheckTank
        '
        Me.LabelCheckTank.AutoSize = True
        Me.LabelCheckTank.Location = New System.Drawing.Point(10, 33)
        Me.LabelCheckTank.Name = "LabelCheckTank"
        Me.LabelCheckTank.Size = New System.Drawing.Size(28, 13)
        Me.LabelCheckTank.TabIndex = 3
        Me.LabelCheckTank.Text = "Tank"
        '
        'CheckTank
        '
        Me.CheckTank.AutoSize = True
        Me.CheckTank.Location = New System.Drawing.Point(124, 32)
        Me.CheckTank.Name = "CheckTank"
        Me.CheckTank.Size = New System.Drawing.Size(20, 17)
        Me.CheckTank.TabIndex = 4
        Me.CheckTank.Text = ""
        Me.CheckTank.UseVisualStyleBackColor = True
        '
        'DateTank
        '
        Me.DateTank.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTank.Location = New System.Drawing.Point(180, 30)
        Me.DateTank.Name = "DateTank"
        Me.DateTank.ShowCheckBox = True
        Me.DateTank.Size = New System.Drawing.Size(120, 20)
        Me.DateTank.TabIndex = 5
        '
        'TextSTank
        '
        Me.TextSTank.Location = New System.Drawing.Point(320, 30)
        Me.TextSTank.MaxLength = 1
        Me.TextSTank.Name = "TextSTank"
        Me.TextSTank.Size = New System.Drawing.Size(30, 20)
        Me.TextSTank.TabIndex = 6
        '
        'LabelCheckPaint
        '
        Me.LabelCheckPaint.AutoSize = True
        Me.LabelCheckPaint.Location = New System.Drawing.Point(10, 61)
        Me.LabelCheckPaint.Name = "LabelCheckPaint"
        Me.LabelCheckPaint.Size = New System.Drawing.Size(34, 13)
        Me.LabelCheckPaint.TabIndex = 7
        Me.LabelCheckPaint.Text = "Paint"
        '
        'CheckPaint
        '
        Me.CheckPaint.AutoSize = True
        Me.CheckPaint.Location = New System.Drawing.Point(124, 60)
        Me.CheckPaint.Name = "CheckPaint"
        Me.CheckPaint.Size = New System.Drawing.Size(20, 17)
        Me.CheckPaint.TabIndex = 8
        Me.CheckPaint.Text = ""
        Me.CheckPaint.UseVisualStyleBackColor = True
        '
        'DatePaint
        '
        Me.DatePaint.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DatePaint.Location = New System.Drawing.Point(180, 58)
        Me.DatePaint.Name = "DatePaint"
        Me.DatePaint.ShowCheckBox = True
        Me.DatePaint.Size = New System.Drawing.Size(120, 20)
        Me.DatePaint.TabIndex = 9
        '
        'TextSPaint
        '
        Me.TextSPaint.Location = New System.Drawing.Point(320, 58)
        Me.TextSPaint.MaxLength = 1
        Me.TextSPaint.Name = "TextSPaint"
        Me.TextSPaint.Size = New System.Drawing.Size(30, 20)
        Me.TextSPaint.TabIndex = 10
        '
        'LabelCheckGauge
        '
        Me.LabelCheckGauge.AutoSize = True
        Me.LabelCheckGauge.Location = New System.Drawing.Point(10, 89)
        Me.LabelCheckGauge.Name = "LabelCheckGauge"
        Me.LabelCheckGauge.Size = New System.Drawing.Size(34, 13)
        Me.LabelCheckGauge.TabIndex = 11
        Me.LabelCheckGauge.Text = "Gauge"
        '
        'CheckGauge
        '
        Me.CheckGauge.AutoSize = True
        Me.CheckGauge.Location = New System.Drawing.Point(124, 88)
        Me.CheckGauge.Name = "CheckGauge"
        Me.CheckGauge.Size = New System.Drawing.Size(20, 17)
        Me.CheckGauge.TabIndex = 12
        Me.CheckGauge.Text = ""
        Me.CheckGauge.UseVisualStyleBackColor = True
        '
        'DateGauge
        '
        Me.DateGauge.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateGauge.Location = New System.Drawing.Point(180, 86)
        Me.DateGauge.Name = "DateGauge"
        Me.DateGauge.ShowCheckBox = True
        Me.DateGauge.Size = New System.Drawing.Size(120, 20)
        Me.DateGauge.TabIndex = 13
        '
        'TextSGauge
        '
        Me.TextSGauge.Location = New System.Drawing.Point(320, 86)
        Me.TextSGauge.MaxLength = 1
        Me.TextSGauge.Name = "TextSGauge"
        Me.TextSGauge.Size = New System.Drawing.Size(30, 20)
        Me.TextSGauge.TabIndex = 14
        '
        'LabelCheckFittings
        '
        Me.LabelCheckFittings.AutoSize = True
        Me.LabelCheckFittings.Location = New System.Drawing.Point(10, 117)
        Me.LabelCheckFittings.Name = "LabelCheckFittings"
        Me.LabelCheckFittings.Size = New System.Drawing.Size(52, 13)
        Me.LabelCheckFittings.TabIndex = 15
        Me.LabelCheckFittings.Text = "Fittings"
        '
        'CheckFittings
        '
        Me.CheckFittings.AutoSize = True
        Me.CheckFittings.Location = New System.Drawing.Point(124, 116)
        Me.CheckFittings.Name = "CheckFittings"
        Me.CheckFittings.Size = New System.Drawing.Size(20, 17)
        Me.CheckFittings.TabIndex = 16
        Me.CheckFittings.Text = ""
        Me.CheckFittings.UseVisualStyleBackColor = True
        '
        'DateFittings
        '
        Me.DateFittings.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateFittings.Location = New System.Drawing.Point(180, 114)
        Me.DateFittings.Name = "DateFittings"
        Me.DateFittings.ShowCheckBox = True
        Me.DateFittings.Size = New System.Drawing.Size(120, 20)
        Me.DateFittings.TabIndex = 17
        '
        'TextSFittings
        '
        Me.TextSFittings.Location = New System.Drawing.Point(320, 114)
        Me.TextSFittings.MaxLength = 1
        Me.TextSFittings.Name = "TextSFittings"
        Me.TextSFittings.Size = New System.Drawing.Size(30, 20)
        Me.TextSFittings.TabIndex = 18
        '
        'LabelCheckPigtails
        '
        Me.LabelCheckPigtails.AutoSize = True
        Me.LabelCheckPigtails.Location = New System.Drawing.Point(10, 145)
        Me.LabelCheckPigtails.Name = "LabelCheckPigtails"
        Me.LabelCheckPigtails.Size = New System.Drawing.Size(52, 13)
        Me.LabelCheckPigtails.TabIndex = 19
        Me.LabelCheckPigtails.Text = "Pigtails"
        '
        'CheckPigtails
        '
        Me.CheckPigtails.AutoSize = True
        Me.CheckPigtails.Location = New System.Drawing.Point(124, 144)
        Me.CheckPigtails.Name = "CheckPigtails"
        Me.CheckPigtails.Size = New System.Drawing.Size(20, 17)
        Me.CheckPigtails.TabIndex = 20
        Me.CheckPigtails.Text = ""
        Me.CheckPigtails.UseVisualStyleBackColor = True
        '
        'DatePigtails
        '
        Me.DatePigtails.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DatePigtails.Location = New System.Drawing.Point(180, 142)
        Me.DatePigtails.Name = "DatePigtails"
        Me.DatePigtails.ShowCheckBox = True
        Me.DatePigtails.Size = New System.Drawing.Size(120, 20)
        Me.DatePigtails.TabIndex = 21
        '
        'TextSPigtails
        '
        Me.TextSPigtails.Location = New System.Drawing.Point(320, 142)
        Me.TextSPigtails.MaxLength = 1
        Me.TextSPigtails.Name = "TextSPigtails"
        Me.TextSPigtails.Size = New System.Drawing.Size(30, 20)
        Me.TextSPigtails.TabIndex = 22
        '
        'LabelCheckRelief
        '
        Me.LabelCheckRelief.AutoSize = True
        Me.LabelCheckRelief.Location = New System.Drawing.Point(10, 173)
        Me.LabelCheckRelief.Name = "LabelCheckRelief"
        Me.LabelCheckRelief.Size = New System.Drawing.Size(76, 13)
        Me.LabelCheckRelief.TabIndex = 23
        Me.LabelCheckRelief.Text = "Relief Valve"
        '
        'CheckRelief
        '
        Me.CheckRelief.AutoSize = True
        Me.CheckRelief.Location = New System.Drawing.Point(124, 172)
        Me.CheckRelief.Name = "CheckRelief"
        Me.CheckRelief.Size = New System.Drawing.Size(20, 17)
        Me.CheckRelief.TabIndex = 24
        Me.CheckRelief.Text = ""
        Me.CheckRelief.UseVisualStyleBackColor = True
        '
        'DateRelief
        '
        Me.DateRelief.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateRelief.Location = New System.Drawing.Point(180, 170)
        Me.DateRelief.Name = "DateRelief"
        Me.DateRelief.ShowCheckBox = True
        Me.DateRelief.Size = New System.Drawing.Size(120, 20)
        Me.DateRelief.TabIndex = 25
        '
        'TextSRelief
        '
        Me.TextSRelief.Location = New System.Drawing.Point(320, 170)
        Me.TextSRelief.MaxLength = 1
        Me.TextSRelief.Name = "TextSRelief"
        Me.TextSRelief.Size = New System.Drawing.Size(30, 20)
        Me.TextSRelief.TabIndex = 26
        '
        'LabelCheckLeak
        '
        Me.LabelCheckLeak.AutoSize = True
        Me.LabelCheckLeak.Location = New System.Drawing.Point(10, 201)
        Me.LabelCheckLeak.Name = "LabelCheckLeak"
        Me.LabelCheckLeak.Size = New System.Drawing.Size(58, 13)
        Me.LabelCheckLeak.TabIndex = 27
        Me.LabelCheckLeak.Text = "Leak Test"
        '
        'CheckLeak
        '
        Me.CheckLeak.AutoSize = True
        Me.CheckLeak.Location = New System.Drawing.Point(124, 200)
        Me.CheckLeak.Name = "CheckLeak"
        Me.CheckLeak.Size = New System.Drawing.Size(20, 17)
        Me.CheckLeak.TabIndex = 28
        Me.CheckLeak.Text = ""
        Me.CheckLeak.UseVisualStyleBackColor = True
        '
        'DateLeak
        '
        Me.DateLeak.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateLeak.Location = New System.Drawing.Point(180, 198)
        Me.DateLeak.Name = "DateLeak"
        Me.DateLeak.ShowCheckBox = True
        Me.DateLeak.Size = New System.Drawing.Size(120, 20)
        Me.DateLeak.TabIndex = 29
        '
        'TextSLeak
        '
        Me.TextSLeak.Location = New System.Drawing.Point(320, 198)
        Me.TextSLeak.MaxLength = 1
        Me.TextSLeak.Name = "TextSLeak"
        Me.TextSLeak.Size = New System.Drawing.Size(30, 20)
        Me.TextSLeak.TabIndex = 30
        '
        'LabelCheckAnode
        '
        Me.LabelCheckAnode.AutoSize = True
        Me.LabelCheckAnode.Location = New System.Drawing.Point(10, 229)
        Me.LabelCheckAnode.Name = "LabelCheckAnode"
        Me.LabelCheckAnode.Size = New System.Drawing.Size(34, 13)
        Me.LabelCheckAnode.TabIndex = 31
        Me.LabelCheckAnode.Text = "Anode"
        '
        'CheckAnode
        '
        Me.CheckAnode.AutoSize = True
        Me.CheckAnode.Location = New System.Drawing.Point(124, 228)
        Me.CheckAnode.Name = "CheckAnode"
        Me.CheckAnode.Size = New System.Drawing.Size(20, 17)
        Me.CheckAnode.TabIndex = 32
        Me.CheckAnode.Text = ""
        Me.CheckAnode.UseVisualStyleBackColor = True
        '
        'DateAnode
        '
        Me.DateAnode.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateAnode.Location = New System.Drawing.Point(180, 226)
        Me.DateAnode.Name = "DateAnode"
        Me.DateAnode.ShowCheckBox = True
        Me.DateAnode.Size = New System.Drawing.Size(120, 20)
        Me.DateAnode.TabIndex = 33
        '
        'TextSAnode
        '
        Me.TextSAnode.Location = New System.Drawing.Point(320, 226)
        Me.TextSAnode.MaxLength = 1
        Me.TextSAnode.Name = "TextSAnode"
        Me.TextSAnode.Size = New System.Drawing.Size(30, 20)
        Me.TextSAnode.TabIndex = 34
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 13)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Gas Check:"
        '
        'DateGasCheck
        '
        Me.DateGasCheck.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateGasCheck.Location = New System.Drawing.Point(100, 10)
        Me.DateGasCheck.Name = "DateGasCheck"
        Me.DateGasCheck.ShowCheckBox = True
        Me.DateGasCheck.Size = New System.Drawing.Size(120, 20)
        Me.DateGasCheck.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 41)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(52, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Meter #:"
        '
        'TextMeter
        '
        Me.TextMeter.Location = New System.Drawing.Point(100, 38)
        Me.TextMeter.MaxLength = 10
        Me.TextMeter.Name = "TextMeter"
        Me.TextMeter.Size = New System.Drawing.Size(100, 20)
        Me.TextMeter.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(250, 41)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(70, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Meter Code:"
        '
        'TextMeterCode
        '
        Me.TextMeterCode.Location = New System.Drawing.Point(340, 38)
        Me.TextMeterCode.MaxLength = 10
        Me.TextMeterCode.Name = "TextMeterCode"
        Me.TextMeterCode.Size = New System.Drawing.Size(100, 20)
        Me.TextMeterCode.TabIndex = 5
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 69)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Monitor #:"
        '
        'TextMonitor
        '
        Me.TextMonitor.Location = New System.Drawing.Point(100, 66)
        Me.TextMonitor.MaxLength = 20
        Me.TextMonitor.Name = "TextMonitor"
        Me.TextMonitor.Size = New System.Drawing.Size(140, 20)
        Me.TextMonitor.TabIndex = 7
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(250, 69)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 13)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "Control #:"
        '
        'TextControl
        '
        Me.TextControl.Location = New System.Drawing.Point(340, 66)
        Me.TextControl.MaxLength = 20
        Me.TextControl.Name = "TextControl"
        Me.TextControl.Size = New System.Drawing.Size(140, 20)
        Me.TextControl.TabIndex = 9
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(10, 100)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 13)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Regulator Serial"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(150, 100)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(58, 13)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "Installed"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(290, 100)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(76, 13)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "Last Checked"
        '
        'TextRegSerial1
        '
        Me.TextRegSerial1.Location = New System.Drawing.Point(10, 122)
        Me.TextRegSerial1.MaxLength = 10
        Me.TextRegSerial1.Name = "TextRegSerial1"
        Me.TextRegSerial1.Size = New System.Drawing.Size(120, 20)
        Me.TextRegSerial1.TabIndex = 13
        '
        'DateReg1
        '
        Me.DateReg1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateReg1.Location = New System.Drawing.Point(150, 122)
        Me.DateReg1.Name = "DateReg1"
        Me.DateReg1.ShowCheckBox = True
        Me.DateReg1.Size = New System.Drawing.Size(120, 20)
        Me.DateReg1.TabIndex = 14
        '
        'DateRegCheck1
        '
        Me.DateRegCheck1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateRegCheck1.Location = New System.Drawing.Point(290, 122)
        Me.DateRegCheck1.Name = "DateRegCheck1"
        Me.DateRegCheck1.ShowCheckBox = True
        Me.DateRegCheck1.Size = New System.Drawing.Size(120, 20)
        Me.DateRegCheck1.TabIndex = 15
        '
        'TextRegSerial2
        '
        Me.TextRegSerial2.Location = New System.Drawing.Point(10, 150)
        Me.TextRegSerial2.MaxLength = 10
        Me.TextRegSerial2.Name = "TextRegSerial2"
        Me.TextRegSerial2.Size = New System.Drawing.Size(120, 20)
        Me.TextRegSerial2.TabIndex = 16
        '
        'DateReg2
        '
        Me.DateReg2.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateReg2.Location = New System.Drawing.Point(150, 150)
        Me.DateReg2.Name = "DateReg2"
        Me.DateReg2.ShowCheckBox = True
        Me.DateReg2.Size = New System.Drawing.Size(120, 20)
        Me.DateReg2.TabIndex = 17
        '
        'DateRegCheck2
        '
        Me.DateRegCheck2.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateRegCheck2.Location = New System.Drawing.Point(290, 150)
        Me.DateRegCheck2.Name = "DateRegCheck2"
        Me.DateRegCheck2.ShowCheckBox = True
        Me.DateRegCheck2.Size = New System.Drawing.Size(120, 20)
        Me.DateRegCheck2.TabIndex = 18
        '
        'TextRegSerial3
        '
        Me.TextRegSerial3.Location = New System.Drawing.Point(10, 178)
        Me.TextRegSerial3.MaxLength = 10
        Me.TextRegSerial3.Name = "TextRegSerial3"
        Me.TextRegSerial3.Size = New System.Drawing.Size(120, 20)
        Me.TextRegSerial3.TabIndex = 19
        '
        'DateReg3
        '
        Me.DateReg3.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateReg3.Location = New System.Drawing.Point(150, 178)
        Me.DateReg3.Name = "DateReg3"
        Me.DateReg3.ShowCheckBox = True
        Me.DateReg3.Size = New System.Drawing.Size(120, 20)
        Me.DateReg3.TabIndex = 20
        '
        'DateRegCheck3
        '
        Me.DateRegCheck3.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateRegCheck3.Location = New System.Drawing.Point(290, 178)
        Me.DateRegCheck3.Name = "DateRegCheck3"
        Me.DateRegCheck3.ShowCheckBox = True
        Me.DateRegCheck3.Size = New System.Drawing.Size(120, 20)
        Me.DateRegCheck3.TabIndex = 21
        '
        'TextRegSerial4
        '
        Me.TextRegSerial4.Location = New System.Drawing.Point(10, 206)
        Me.TextRegSerial4.MaxLength = 10
        Me.TextRegSerial4.Name = "TextRegSerial4"
        Me.TextRegSerial4.Size = New System.Drawing.Size(120, 20)
        Me.TextRegSerial4.TabIndex = 22
        '
        'DateReg4
        '
        Me.DateReg4.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateReg4.Location = New System.Drawing.Point(150, 206)
        Me.DateReg4.Name = "DateReg4"
        Me.DateReg4.ShowCheckBox = True
        Me.DateReg4.Size = New System.Drawing.Size(120, 20)
        Me.DateReg4.TabIndex = 23
        '
        'DateRegCheck4
        '
        Me.DateRegCheck4.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateRegCheck4.Location = New System.Drawing.Point(290, 206)
        Me.DateRegCheck4.Name = "DateRegCheck4"
        Me.DateRegCheck4.ShowCheckBox = True
        Me.DateRegCheck4.Size = New System.Drawing.Size(120, 20)
        Me.DateRegCheck4.TabIndex = 24
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(10, 13)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(136, 13)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "High Pressure Reading:"
        '
        'TextHPRead
        '
        Me.TextHPRead.Location = New System.Drawing.Point(160, 10)
        Me.TextHPRead.MaxLength = 8
        Me.TextHPRead.Name = "TextHPRead"
        Me.TextHPRead.Size = New System.Drawing.Size(70, 20)
        Me.TextHPRead.TabIndex = 1
        '
        'DateHP
        '
        Me.DateHP.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateHP.Location = New System.Drawing.Point(250, 10)
        Me.DateHP.Name = "DateHP"
        Me.DateHP.ShowCheckBox = True
        Me.DateHP.Size = New System.Drawing.Size(120, 20)
        Me.DateHP.TabIndex = 2
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(10, 41)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(130, 13)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "Low Pressure Reading:"
        '
        'TextLPRead
        '
        Me.TextLPRead.Location = New System.Drawing.Point(160, 38)
        Me.TextLPRead.MaxLength = 8
        Me.TextLPRead.Name = "TextLPRead"
        Me.TextLPRead.Size = New System.Drawing.Size(70, 20)
        Me.TextLPRead.TabIndex = 4
        '
        'DateLP
        '
        Me.DateLP.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateLP.Location = New System.Drawing.Point(250, 38)
        Me.DateLP.Name = "DateLP"
        Me.DateLP.ShowCheckBox = True
        Me.DateLP.Size = New System.Drawing.Size(120, 20)
        Me.DateLP.TabIndex = 5
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(10, 69)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(82, 13)
        Me.Label16.TabIndex = 6
        Me.Label16.Text = "Test Started:"
        '
        'DateStart
        '
        Me.DateStart.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateStart.Location = New System.Drawing.Point(160, 66)
        Me.DateStart.Name = "DateStart"
        Me.DateStart.ShowCheckBox = True
        Me.DateStart.ShowUpDown = True
        Me.DateStart.Size = New System.Drawing.Size(100, 20)
        Me.DateStart.TabIndex = 7
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(10, 97)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(70, 13)
        Me.Label17.TabIndex = 8
        Me.Label17.Text = "Test Ended:"
        '
        'DateEnd
        '
        Me.DateEnd.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateEnd.Location = New System.Drawing.Point(160, 94)
        Me.DateEnd.Name = "DateEnd"
        Me.DateEnd.ShowCheckBox = True
        Me.DateEnd.ShowUpDown = True
        Me.DateEnd.Size = New System.Drawing.Size(100, 20)
        Me.DateEnd.TabIndex = 9
        '
        'CheckPressureHeld
        '
        Me.CheckPressureHeld.AutoSize = True
        Me.CheckPressureHeld.Location = New System.Drawing.Point(160, 124)
        Me.CheckPressureHeld.Name = "CheckPressureHeld"
        Me.CheckPressureHeld.Size = New System.Drawing.Size(98, 17)
        Me.CheckPressureHeld.TabIndex = 10
        Me.CheckPressureHeld.Text = "Pressure Held"
        Me.CheckPressureHeld.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(10, 155)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(58, 13)
        Me.Label18.TabIndex = 11
        Me.Label18.Text = "DOT Sign:"
        '
        'TextDOT
        '
        Me.TextDOT.Location = New System.Drawing.Point(160, 152)
        Me.TextDOT.MaxLength = 1
        Me.TextDOT.Name = "TextDOT"
        Me.TextDOT.Size = New System.Drawing.Size(30, 20)
        Me.TextDOT.TabIndex = 12
        '
        'DateDOT
        '
        Me.DateDOT.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateDOT.Location = New System.Drawing.Point(250, 152)
        Me.DateDOT.Name = "DateDOT"
        Me.DateDOT.ShowCheckBox = True
        Me.DateDOT.Size = New System.Drawing.Size(120, 20)
        Me.DateDOT.TabIndex = 13
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(10, 183)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(112, 13)
        Me.Label19.TabIndex = 14
        Me.Label19.Text = "Underground Check:"
        '
        'DateUnderground
        '
        Me.DateUnderground.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateUnderground.Location = New System.Drawing.Point(160, 180)
        Me.DateUnderground.Name = "DateUnderground"
        Me.DateUnderground.ShowCheckBox = True
        Me.DateUnderground.Size = New System.Drawing.Size(120, 20)
        Me.DateUnderground.TabIndex = 15
        '
        'ButtonSave
        '
        Me.ButtonSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSave.Location = New System.Drawing.Point(352, 365)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSave.TabIndex = 5
        Me.ButtonSave.Text = "&Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(433, 365)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 6
        Me.ButtonCancel.Text = "&Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'data
        '
        Me.data.DataSetName = "data"
        Me.data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Tank_masterTableAdapter
        '
        Me.Tank_masterTableAdapter.ClearBeforeFill = True
        '
        'Tank_master2TableAdapter
        '
        Me.Tank_master2TableAdapter.ClearBeforeFill = True
        '
        'TankCheck
        '
        Me.AcceptButton = Me.ButtonSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(520, 400)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TankCheck"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Tank Check"
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.LabelTank)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LabelAccount)
        Me.Controls.Add(Me.Label1)
        Me.TabControl1.ResumeLayout(False)
        Me.TabInspection.ResumeLayout(False)
        Me.TabInspection.PerformLayout()
        Me.TabRegulators.ResumeLayout(False)
        Me.TabRegulators.PerformLayout()
        Me.TabLeakTest.ResumeLayout(False)
        Me.TabLeakTest.PerformLayout()
        CType(Me.data, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LabelAccount As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LabelTank As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabInspection As System.Windows.Forms.TabPage
    Friend WithEvents TabRegulators As System.Windows.Forms.TabPage
    Friend WithEvents TabLeakTest As System.Windows.Forms.TabPage
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LabelCheckTank As System.Windows.Forms.Label
    Friend WithEvents CheckTank As System.Windows.Forms.CheckBox
    Friend WithEvents DateTank As System.Windows.Forms.DateTimePicker
    Friend WithEvents TextSTank As System.Windows.Forms.TextBox
    Friend WithEvents LabelCheckPaint As System.Windows.Forms.Label
    Friend WithEvents CheckPaint As System.Windows.Forms.CheckBox
    Friend WithEvents DatePaint As System.Windows.Forms.DateTimePicker
    Friend WithEvents TextSPaint As System.Windows.Forms.TextBox
    Friend WithEvents LabelCheckGauge As System.Windows.Forms.Label
    Friend WithEvents CheckGauge As System.Windows.Forms.CheckBox
    Friend WithEvents DateGauge As System.Windows.Forms.DateTimePicker
    Friend WithEvents TextSGauge As System.Windows.Forms.TextBox
    Friend WithEvents LabelCheckFittings As System.Windows.Forms.Label
    Friend WithEvents CheckFittings As System.Windows.Forms.CheckBox
    Friend WithEvents DateFittings As System.Windows.Forms.DateTimePicker
    Friend WithEvents TextSFittings As System.Windows.Forms.TextBox
    Friend WithEvents LabelCheckPigtails As System.Windows.Forms.Label
    Friend WithEvents CheckPigtails As System.Windows.Forms.CheckBox
    Friend WithEvents DatePigtails As System.Windows.Forms.DateTimePicker
    Friend WithEvents TextSPigtails As System.Windows.Forms.TextBox
    Friend WithEvents LabelCheckRelief As System.Windows.Forms.Label
    Friend WithEvents CheckRelief As System.Windows.Forms.CheckBox
    Friend WithEvents DateRelief As System.Windows.Forms.DateTimePicker
    Friend WithEvents TextSRelief As System.Windows.Forms.TextBox
    Friend WithEvents LabelCheckLeak As System.Windows.Forms.Label
    Friend WithEvents CheckLeak As System.Windows.Forms.CheckBox
    Friend WithEvents DateLeak As System.Windows.Forms.DateTimePicker
    Friend WithEvents TextSLeak As System.Windows.Forms.TextBox
    Friend WithEvents LabelCheckAnode As System.Windows.Forms.Label
    Friend WithEvents CheckAnode As System.Windows.Forms.CheckBox
    Friend WithEvents DateAnode As System.Windows.Forms.DateTimePicker
    Friend WithEvents TextSAnode As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DateGasCheck As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextMeter As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextMeterCode As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TextMonitor As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextControl As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextRegSerial1 As System.Windows.Forms.TextBox
    Friend WithEvents DateReg1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateRegCheck1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents TextRegSerial2 As System.Windows.Forms.TextBox
    Friend WithEvents DateReg2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateRegCheck2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents TextRegSerial3 As System.Windows.Forms.TextBox
    Friend WithEvents DateReg3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateRegCheck3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents TextRegSerial4 As System.Windows.Forms.TextBox
    Friend WithEvents DateReg4 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateRegCheck4 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TextHPRead As System.Windows.Forms.TextBox
    Friend WithEvents DateHP As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TextLPRead As System.Windows.Forms.TextBox
    Friend WithEvents DateLP As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents DateStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents DateEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents CheckPressureHeld As System.Windows.Forms.CheckBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TextDOT As System.Windows.Forms.TextBox
    Friend WithEvents DateDOT As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents DateUnderground As System.Windows.Forms.DateTimePicker
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents data As BelmeNia.data
    Friend WithEvents Tank_masterTableAdapter As BelmeNia.dataTableAdapters.tank_masterTableAdapter
    Friend WithEvents Tank_master2TableAdapter As BelmeNia.dataTableAdapters.tank_master2TableAdapter
End Class
