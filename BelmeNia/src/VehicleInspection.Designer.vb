<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VehicleInspection
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CheckItem01 = New System.Windows.Forms.CheckBox()
        Me.CheckItem02 = New System.Windows.Forms.CheckBox()
        Me.CheckItem03 = New System.Windows.Forms.CheckBox()
        Me.CheckItem04 = New System.Windows.Forms.CheckBox()
        Me.CheckItem05 = New System.Windows.Forms.CheckBox()
        Me.CheckItem06 = New System.Windows.Forms.CheckBox()
        Me.CheckItem07 = New System.Windows.Forms.CheckBox()
        Me.CheckItem08 = New System.Windows.Forms.CheckBox()
        Me.CheckItem09 = New System.Windows.Forms.CheckBox()
        Me.CheckItem10 = New System.Windows.Forms.CheckBox()
        Me.CheckItem11 = New System.Windows.Forms.CheckBox()
        Me.CheckItem12 = New System.Windows.Forms.CheckBox()
        Me.CheckItem13 = New System.Windows.Forms.CheckBox()
        Me.CheckItem14 = New System.Windows.Forms.CheckBox()
        Me.CheckItem15 = New System.Windows.Forms.CheckBox()
        Me.CheckItem16 = New System.Windows.Forms.CheckBox()
        Me.CheckItem17 = New System.Windows.Forms.CheckBox()
        Me.CheckItem18 = New System.Windows.Forms.CheckBox()
        Me.CheckItem19 = New System.Windows.Forms.CheckBox()
        Me.CheckItem20 = New System.Windows.Forms.CheckBox()
        Me.CheckItem21 = New System.Windows.Forms.CheckBox()
        Me.CheckItem22 = New System.Windows.Forms.CheckBox()
        Me.CheckItem23 = New System.Windows.Forms.CheckBox()
        Me.CheckItem24 = New System.Windows.Forms.CheckBox()
        Me.CheckItem25 = New System.Windows.Forms.CheckBox()
        Me.CheckItem26 = New System.Windows.Forms.CheckBox()
        Me.CheckItem27 = New System.Windows.Forms.CheckBox()
        Me.CheckItem28 = New System.Windows.Forms.CheckBox()
        Me.CheckItem29 = New System.Windows.Forms.CheckBox()
        Me.CheckItem30 = New System.Windows.Forms.CheckBox()
        Me.CheckItem31 = New System.Windows.Forms.CheckBox()
        Me.CheckItem32 = New System.Windows.Forms.CheckBox()
        Me.CheckItem33 = New System.Windows.Forms.CheckBox()
        Me.CheckItem34 = New System.Windows.Forms.CheckBox()
        Me.CheckItem35 = New System.Windows.Forms.CheckBox()
        Me.CheckItem36 = New System.Windows.Forms.CheckBox()
        Me.CheckItem37 = New System.Windows.Forms.CheckBox()
        Me.CheckNoDefects = New System.Windows.Forms.CheckBox()
        Me.CheckRepairs = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextOdometer = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextRemarks = New System.Windows.Forms.TextBox()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'CheckItem01
        '
        Me.CheckItem01.AutoSize = True
        Me.CheckItem01.UseVisualStyleBackColor = True
        Me.CheckItem01.Location = New System.Drawing.Point(12, 12)
        Me.CheckItem01.Name = "CheckItem01"
        Me.CheckItem01.TabIndex = 0
        Me.CheckItem01.Text = "Compressor && Lines"
        '
        'CheckItem02
        '
        Me.CheckItem02.AutoSize = True
        Me.CheckItem02.UseVisualStyleBackColor = True
        Me.CheckItem02.Location = New System.Drawing.Point(12, 35)
        Me.CheckItem02.Name = "CheckItem02"
        Me.CheckItem02.TabIndex = 1
        Me.CheckItem02.Text = "Battery && Connections"
        '
        'CheckItem03
        '
        Me.CheckItem03.AutoSize = True
        Me.CheckItem03.UseVisualStyleBackColor = True
        Me.CheckItem03.Location = New System.Drawing.Point(12, 58)
        Me.CheckItem03.Name = "CheckItem03"
        Me.CheckItem03.TabIndex = 2
        Me.CheckItem03.Text = "Body, Cab, && Doors"
        '
        'CheckItem04
        '
        Me.CheckItem04.AutoSize = True
        Me.CheckItem04.UseVisualStyleBackColor = True
        Me.CheckItem04.Location = New System.Drawing.Point(12, 81)
        Me.CheckItem04.Name = "CheckItem04"
        Me.CheckItem04.TabIndex = 3
        Me.CheckItem04.Text = "Brake Accessories"
        '
        'CheckItem05
        '
        Me.CheckItem05.AutoSize = True
        Me.CheckItem05.UseVisualStyleBackColor = True
        Me.CheckItem05.Location = New System.Drawing.Point(12, 104)
        Me.CheckItem05.Name = "CheckItem05"
        Me.CheckItem05.TabIndex = 4
        Me.CheckItem05.Text = "Brakes"
        '
        'CheckItem06
        '
        Me.CheckItem06.AutoSize = True
        Me.CheckItem06.UseVisualStyleBackColor = True
        Me.CheckItem06.Location = New System.Drawing.Point(12, 127)
        Me.CheckItem06.Name = "CheckItem06"
        Me.CheckItem06.TabIndex = 5
        Me.CheckItem06.Text = "Clutch"
        '
        'CheckItem07
        '
        Me.CheckItem07.AutoSize = True
        Me.CheckItem07.UseVisualStyleBackColor = True
        Me.CheckItem07.Location = New System.Drawing.Point(12, 150)
        Me.CheckItem07.Name = "CheckItem07"
        Me.CheckItem07.TabIndex = 6
        Me.CheckItem07.Text = "Drive Line"
        '
        'CheckItem08
        '
        Me.CheckItem08.AutoSize = True
        Me.CheckItem08.UseVisualStyleBackColor = True
        Me.CheckItem08.Location = New System.Drawing.Point(12, 173)
        Me.CheckItem08.Name = "CheckItem08"
        Me.CheckItem08.TabIndex = 7
        Me.CheckItem08.Text = "Engine"
        '
        'CheckItem09
        '
        Me.CheckItem09.AutoSize = True
        Me.CheckItem09.UseVisualStyleBackColor = True
        Me.CheckItem09.Location = New System.Drawing.Point(12, 196)
        Me.CheckItem09.Name = "CheckItem09"
        Me.CheckItem09.TabIndex = 8
        Me.CheckItem09.Text = "Exhaust"
        '
        'CheckItem10
        '
        Me.CheckItem10.AutoSize = True
        Me.CheckItem10.UseVisualStyleBackColor = True
        Me.CheckItem10.Location = New System.Drawing.Point(12, 219)
        Me.CheckItem10.Name = "CheckItem10"
        Me.CheckItem10.TabIndex = 9
        Me.CheckItem10.Text = "Fuel Leak"
        '
        'CheckItem11
        '
        Me.CheckItem11.AutoSize = True
        Me.CheckItem11.UseVisualStyleBackColor = True
        Me.CheckItem11.Location = New System.Drawing.Point(12, 242)
        Me.CheckItem11.Name = "CheckItem11"
        Me.CheckItem11.TabIndex = 10
        Me.CheckItem11.Text = "Oil Leak"
        '
        'CheckItem12
        '
        Me.CheckItem12.AutoSize = True
        Me.CheckItem12.UseVisualStyleBackColor = True
        Me.CheckItem12.Location = New System.Drawing.Point(12, 265)
        Me.CheckItem12.Name = "CheckItem12"
        Me.CheckItem12.TabIndex = 11
        Me.CheckItem12.Text = "Coolant Leak"
        '
        'CheckItem13
        '
        Me.CheckItem13.AutoSize = True
        Me.CheckItem13.UseVisualStyleBackColor = True
        Me.CheckItem13.Location = New System.Drawing.Point(12, 288)
        Me.CheckItem13.Name = "CheckItem13"
        Me.CheckItem13.TabIndex = 12
        Me.CheckItem13.Text = "Fire Extinguisher"
        '
        'CheckItem14
        '
        Me.CheckItem14.AutoSize = True
        Me.CheckItem14.UseVisualStyleBackColor = True
        Me.CheckItem14.Location = New System.Drawing.Point(212, 12)
        Me.CheckItem14.Name = "CheckItem14"
        Me.CheckItem14.TabIndex = 13
        Me.CheckItem14.Text = "Front Axle"
        '
        'CheckItem15
        '
        Me.CheckItem15.AutoSize = True
        Me.CheckItem15.UseVisualStyleBackColor = True
        Me.CheckItem15.Location = New System.Drawing.Point(212, 35)
        Me.CheckItem15.Name = "CheckItem15"
        Me.CheckItem15.TabIndex = 14
        Me.CheckItem15.Text = "Fuel Tanks"
        '
        'CheckItem16
        '
        Me.CheckItem16.AutoSize = True
        Me.CheckItem16.UseVisualStyleBackColor = True
        Me.CheckItem16.Location = New System.Drawing.Point(212, 58)
        Me.CheckItem16.Name = "CheckItem16"
        Me.CheckItem16.TabIndex = 15
        Me.CheckItem16.Text = "Heater && Defroster"
        '
        'CheckItem17
        '
        Me.CheckItem17.AutoSize = True
        Me.CheckItem17.UseVisualStyleBackColor = True
        Me.CheckItem17.Location = New System.Drawing.Point(212, 81)
        Me.CheckItem17.Name = "CheckItem17"
        Me.CheckItem17.TabIndex = 16
        Me.CheckItem17.Text = "Horn"
        '
        'CheckItem18
        '
        Me.CheckItem18.AutoSize = True
        Me.CheckItem18.UseVisualStyleBackColor = True
        Me.CheckItem18.Location = New System.Drawing.Point(212, 104)
        Me.CheckItem18.Name = "CheckItem18"
        Me.CheckItem18.TabIndex = 17
        Me.CheckItem18.Text = "Lights && Reflectors"
        '
        'CheckItem19
        '
        Me.CheckItem19.AutoSize = True
        Me.CheckItem19.UseVisualStyleBackColor = True
        Me.CheckItem19.Location = New System.Drawing.Point(212, 127)
        Me.CheckItem19.Name = "CheckItem19"
        Me.CheckItem19.TabIndex = 18
        Me.CheckItem19.Text = "Gauges"
        '
        'CheckItem20
        '
        Me.CheckItem20.AutoSize = True
        Me.CheckItem20.UseVisualStyleBackColor = True
        Me.CheckItem20.Location = New System.Drawing.Point(212, 150)
        Me.CheckItem20.Name = "CheckItem20"
        Me.CheckItem20.TabIndex = 19
        Me.CheckItem20.Text = "Mirrors"
        '
        'CheckItem21
        '
        Me.CheckItem21.AutoSize = True
        Me.CheckItem21.UseVisualStyleBackColor = True
        Me.CheckItem21.Location = New System.Drawing.Point(212, 173)
        Me.CheckItem21.Name = "CheckItem21"
        Me.CheckItem21.TabIndex = 20
        Me.CheckItem21.Text = "Mud Flaps"
        '
        'CheckItem22
        '
        Me.CheckItem22.AutoSize = True
        Me.CheckItem22.UseVisualStyleBackColor = True
        Me.CheckItem22.Location = New System.Drawing.Point(212, 196)
        Me.CheckItem22.Name = "CheckItem22"
        Me.CheckItem22.TabIndex = 21
        Me.CheckItem22.Text = "Oil Pressure"
        '
        'CheckItem23
        '
        Me.CheckItem23.AutoSize = True
        Me.CheckItem23.UseVisualStyleBackColor = True
        Me.CheckItem23.Location = New System.Drawing.Point(212, 219)
        Me.CheckItem23.Name = "CheckItem23"
        Me.CheckItem23.TabIndex = 22
        Me.CheckItem23.Text = "Placards"
        '
        'CheckItem24
        '
        Me.CheckItem24.AutoSize = True
        Me.CheckItem24.UseVisualStyleBackColor = True
        Me.CheckItem24.Location = New System.Drawing.Point(212, 242)
        Me.CheckItem24.Name = "CheckItem24"
        Me.CheckItem24.TabIndex = 23
        Me.CheckItem24.Text = "Radiator"
        '
        'CheckItem25
        '
        Me.CheckItem25.AutoSize = True
        Me.CheckItem25.UseVisualStyleBackColor = True
        Me.CheckItem25.Location = New System.Drawing.Point(212, 265)
        Me.CheckItem25.Name = "CheckItem25"
        Me.CheckItem25.TabIndex = 24
        Me.CheckItem25.Text = "Rear End && Axle Studs"
        '
        'CheckItem26
        '
        Me.CheckItem26.AutoSize = True
        Me.CheckItem26.UseVisualStyleBackColor = True
        Me.CheckItem26.Location = New System.Drawing.Point(212, 288)
        Me.CheckItem26.Name = "CheckItem26"
        Me.CheckItem26.TabIndex = 25
        Me.CheckItem26.Text = "Safety Equipment"
        '
        'CheckItem27
        '
        Me.CheckItem27.AutoSize = True
        Me.CheckItem27.UseVisualStyleBackColor = True
        Me.CheckItem27.Location = New System.Drawing.Point(412, 12)
        Me.CheckItem27.Name = "CheckItem27"
        Me.CheckItem27.TabIndex = 26
        Me.CheckItem27.Text = "Springs"
        '
        'CheckItem28
        '
        Me.CheckItem28.AutoSize = True
        Me.CheckItem28.UseVisualStyleBackColor = True
        Me.CheckItem28.Location = New System.Drawing.Point(412, 35)
        Me.CheckItem28.Name = "CheckItem28"
        Me.CheckItem28.TabIndex = 27
        Me.CheckItem28.Text = "Steering"
        '
        'CheckItem29
        '
        Me.CheckItem29.AutoSize = True
        Me.CheckItem29.UseVisualStyleBackColor = True
        Me.CheckItem29.Location = New System.Drawing.Point(412, 58)
        Me.CheckItem29.Name = "CheckItem29"
        Me.CheckItem29.TabIndex = 28
        Me.CheckItem29.Text = "Tachograph"
        '
        'CheckItem30
        '
        Me.CheckItem30.AutoSize = True
        Me.CheckItem30.UseVisualStyleBackColor = True
        Me.CheckItem30.Location = New System.Drawing.Point(412, 81)
        Me.CheckItem30.Name = "CheckItem30"
        Me.CheckItem30.TabIndex = 29
        Me.CheckItem30.Text = "Tanks"
        '
        'CheckItem31
        '
        Me.CheckItem31.AutoSize = True
        Me.CheckItem31.UseVisualStyleBackColor = True
        Me.CheckItem31.Location = New System.Drawing.Point(412, 104)
        Me.CheckItem31.Name = "CheckItem31"
        Me.CheckItem31.TabIndex = 30
        Me.CheckItem31.Text = "Tires"
        '
        'CheckItem32
        '
        Me.CheckItem32.AutoSize = True
        Me.CheckItem32.UseVisualStyleBackColor = True
        Me.CheckItem32.Location = New System.Drawing.Point(412, 127)
        Me.CheckItem32.Name = "CheckItem32"
        Me.CheckItem32.TabIndex = 31
        Me.CheckItem32.Text = "Transmission"
        '
        'CheckItem33
        '
        Me.CheckItem33.AutoSize = True
        Me.CheckItem33.UseVisualStyleBackColor = True
        Me.CheckItem33.Location = New System.Drawing.Point(412, 150)
        Me.CheckItem33.Name = "CheckItem33"
        Me.CheckItem33.TabIndex = 32
        Me.CheckItem33.Text = "Unloading Hoses && Pumps"
        '
        'CheckItem34
        '
        Me.CheckItem34.AutoSize = True
        Me.CheckItem34.UseVisualStyleBackColor = True
        Me.CheckItem34.Location = New System.Drawing.Point(412, 173)
        Me.CheckItem34.Name = "CheckItem34"
        Me.CheckItem34.TabIndex = 33
        Me.CheckItem34.Text = "Wheels, Rims, && Lugs"
        '
        'CheckItem35
        '
        Me.CheckItem35.AutoSize = True
        Me.CheckItem35.UseVisualStyleBackColor = True
        Me.CheckItem35.Location = New System.Drawing.Point(412, 196)
        Me.CheckItem35.Name = "CheckItem35"
        Me.CheckItem35.TabIndex = 34
        Me.CheckItem35.Text = "Windows"
        '
        'CheckItem36
        '
        Me.CheckItem36.AutoSize = True
        Me.CheckItem36.UseVisualStyleBackColor = True
        Me.CheckItem36.Location = New System.Drawing.Point(412, 219)
        Me.CheckItem36.Name = "CheckItem36"
        Me.CheckItem36.TabIndex = 35
        Me.CheckItem36.Text = "Windshield Wipers"
        '
        'CheckItem37
        '
        Me.CheckItem37.AutoSize = True
        Me.CheckItem37.UseVisualStyleBackColor = True
        Me.CheckItem37.Location = New System.Drawing.Point(412, 242)
        Me.CheckItem37.Name = "CheckItem37"
        Me.CheckItem37.TabIndex = 36
        Me.CheckItem37.Text = "Hose"
        '
        'CheckNoDefects
        '
        Me.CheckNoDefects.AutoSize = True
        Me.CheckNoDefects.UseVisualStyleBackColor = True
        Me.CheckNoDefects.Location = New System.Drawing.Point(12, 320)
        Me.CheckNoDefects.Name = "CheckNoDefects"
        Me.CheckNoDefects.TabIndex = 37
        Me.CheckNoDefects.Text = "No defects found"
        '
        'CheckRepairs
        '
        Me.CheckRepairs.AutoSize = True
        Me.CheckRepairs.UseVisualStyleBackColor = True
        Me.CheckRepairs.Location = New System.Drawing.Point(212, 320)
        Me.CheckRepairs.Name = "CheckRepairs"
        Me.CheckRepairs.TabIndex = 38
        Me.CheckRepairs.Text = "Repairs made"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 350)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 39
        Me.Label1.Text = "Odometer"
        '
        'TextOdometer
        '
        Me.TextOdometer.Location = New System.Drawing.Point(90, 347)
        Me.TextOdometer.Name = "TextOdometer"
        Me.TextOdometer.Size = New System.Drawing.Size(100, 20)
        Me.TextOdometer.TabIndex = 40
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 376)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 41
        Me.Label2.Text = "Remarks"
        '
        'TextRemarks
        '
        Me.TextRemarks.Multiline = True
        Me.TextRemarks.Location = New System.Drawing.Point(90, 373)
        Me.TextRemarks.Name = "TextRemarks"
        Me.TextRemarks.Size = New System.Drawing.Size(500, 60)
        Me.TextRemarks.TabIndex = 42
        '
        'ButtonSave
        '
        Me.ButtonSave.UseVisualStyleBackColor = True
        Me.ButtonSave.Location = New System.Drawing.Point(434, 443)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSave.TabIndex = 43
        Me.ButtonSave.Text = "&Save"
        '
        'ButtonClose
        '
        Me.ButtonClose.UseVisualStyleBackColor = True
        Me.ButtonClose.Location = New System.Drawing.Point(515, 443)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(75, 23)
        Me.ButtonClose.TabIndex = 44
        Me.ButtonClose.Text = "&Close"
        '
        'VehicleInspection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(604, 478)
        Me.Text = "Vehicle Inspection"
        Me.Controls.Add(Me.CheckItem01)
        Me.Controls.Add(Me.CheckItem02)
        Me.Controls.Add(Me.CheckItem03)
        Me.Controls.Add(Me.CheckItem04)
        Me.Controls.Add(Me.CheckItem05)
        Me.Controls.Add(Me.CheckItem06)
        Me.Controls.Add(Me.CheckItem07)
        Me.Controls.Add(Me.CheckItem08)
        Me.Controls.Add(Me.CheckItem09)
        Me.Controls.Add(Me.CheckItem10)
        Me.Controls.Add(Me.CheckItem11)
        Me.Controls.Add(Me.CheckItem12)
        Me.Controls.Add(Me.CheckItem13)
        Me.Controls.Add(Me.CheckItem14)
        Me.Controls.Add(Me.CheckItem15)
        Me.Controls.Add(Me.CheckItem16)
        Me.Controls.Add(Me.CheckItem17)
        Me.Controls.Add(Me.CheckItem18)
        Me.Controls.Add(Me.CheckItem19)
        Me.Controls.Add(Me.CheckItem20)
        Me.Controls.Add(Me.CheckItem21)
        Me.Controls.Add(Me.CheckItem22)
        Me.Controls.Add(Me.CheckItem23)
        Me.Controls.Add(Me.CheckItem24)
        Me.Controls.Add(Me.CheckItem25)
        Me.Controls.Add(Me.CheckItem26)
        Me.Controls.Add(Me.CheckItem27)
        Me.Controls.Add(Me.CheckItem28)
        Me.Controls.Add(Me.CheckItem29)
        Me.Controls.Add(Me.CheckItem30)
        Me.Controls.Add(Me.CheckItem31)
        Me.Controls.Add(Me.CheckItem32)
        Me.Controls.Add(Me.CheckItem33)
        Me.Controls.Add(Me.CheckItem34)
        Me.Controls.Add(Me.CheckItem35)
        Me.Controls.Add(Me.CheckItem36)
        Me.Controls.Add(Me.CheckItem37)
        Me.Controls.Add(Me.CheckNoDefects)
        Me.Controls.Add(Me.CheckRepairs)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextOdometer)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextRemarks)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.ButtonClose)
        Me.Name = "VehicleInspection"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CheckItem01 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckItem02 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckItem03 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckItem04 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckItem05 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckItem06 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckItem07 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckItem08 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckItem09 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckItem10 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckItem11 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckItem12 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckItem13 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckItem14 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckItem15 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckItem16 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckItem17 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckItem18 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckItem19 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckItem20 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckItem21 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckItem22 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckItem23 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckItem24 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckItem25 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckItem26 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckItem27 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckItem28 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckItem29 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckItem30 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckItem31 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckItem32 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckItem33 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckItem34 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckItem35 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckItem36 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckItem37 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckNoDefects As System.Windows.Forms.CheckBox
    Friend WithEvents CheckRepairs As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextOdometer As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextRemarks As System.Windows.Forms.TextBox
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
End Class
