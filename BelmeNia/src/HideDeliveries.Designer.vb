<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HideDeliveries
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
        Me.CheckBoxLPCNO = New System.Windows.Forms.CheckBox()
        Me.CheckBoxLPNAME = New System.Windows.Forms.CheckBox()
        Me.CheckBoxLPTKDESC = New System.Windows.Forms.CheckBox()
        Me.CheckBoxLPAD1 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxFILL = New System.Windows.Forms.CheckBox()
        Me.CheckBoxLPCITY = New System.Windows.Forms.CheckBox()
        Me.CheckBoxLPST = New System.Windows.Forms.CheckBox()
        Me.CheckBoxLPCOD = New System.Windows.Forms.CheckBox()
        Me.CheckBoxLPCBAL = New System.Windows.Forms.CheckBox()
        Me.CheckBoxLPDTYPE = New System.Windows.Forms.CheckBox()
        Me.CheckBoxLPDRVR = New System.Windows.Forms.CheckBox()
        Me.CheckBoxLPROUT = New System.Windows.Forms.CheckBox()
        Me.CheckBoxLPCDATE = New System.Windows.Forms.CheckBox()
        Me.CheckBoxLPNXDD = New System.Windows.Forms.CheckBox()
        Me.CheckBoxLPCFDT = New System.Windows.Forms.CheckBox()
        Me.CheckBoxLPPFULL = New System.Windows.Forms.CheckBox()
        Me.CheckBoxLPQTY = New System.Windows.Forms.CheckBox()
        Me.CheckBoxLPSCHD = New System.Windows.Forms.CheckBox()
        Me.CheckBoxLPSSEQ = New System.Windows.Forms.CheckBox()
        Me.CheckBoxLPSTRUCK = New System.Windows.Forms.CheckBox()
        Me.CheckBoxLPSDATE = New System.Windows.Forms.CheckBox()
        Me.CheckBoxLPCALL = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonReset = New System.Windows.Forms.Button()
        Me.CheckBoxTankSeq = New System.Windows.Forms.CheckBox()
        Me.CheckContract = New System.Windows.Forms.CheckBox()
        Me.CheckPriceType = New System.Windows.Forms.CheckBox()
        Me.CheckPriceLevel = New System.Windows.Forms.CheckBox()
        Me.CheckBoxBillTo = New System.Windows.Forms.CheckBox()
        Me.CheckLong = New System.Windows.Forms.CheckBox()
        Me.CheckLat = New System.Windows.Forms.CheckBox()
        Me.CheckTownShip = New System.Windows.Forms.CheckBox()
        Me.CheckOpenComment1 = New System.Windows.Forms.CheckBox()
        Me.CheckCounty = New System.Windows.Forms.CheckBox()
        Me.CheckRunOut = New System.Windows.Forms.CheckBox()
        Me.CheckLeak = New System.Windows.Forms.CheckBox()
        Me.Checkover90 = New System.Windows.Forms.CheckBox()
        Me.CheckLastFill = New System.Windows.Forms.CheckBox()
        Me.CheckContact = New System.Windows.Forms.CheckBox()
        Me.CheckCallComment = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'CheckBoxLPCNO
        '
        Me.CheckBoxLPCNO.AutoSize = True
        Me.CheckBoxLPCNO.Location = New System.Drawing.Point(50, 50)
        Me.CheckBoxLPCNO.Name = "CheckBoxLPCNO"
        Me.CheckBoxLPCNO.Size = New System.Drawing.Size(110, 17)
        Me.CheckBoxLPCNO.TabIndex = 0
        Me.CheckBoxLPCNO.Text = "Customer Number"
        Me.CheckBoxLPCNO.UseVisualStyleBackColor = True
        '
        'CheckBoxLPNAME
        '
        Me.CheckBoxLPNAME.AutoSize = True
        Me.CheckBoxLPNAME.Location = New System.Drawing.Point(50, 73)
        Me.CheckBoxLPNAME.Name = "CheckBoxLPNAME"
        Me.CheckBoxLPNAME.Size = New System.Drawing.Size(101, 17)
        Me.CheckBoxLPNAME.TabIndex = 1
        Me.CheckBoxLPNAME.Text = "Customer Name"
        Me.CheckBoxLPNAME.UseVisualStyleBackColor = True
        '
        'CheckBoxLPTKDESC
        '
        Me.CheckBoxLPTKDESC.AutoSize = True
        Me.CheckBoxLPTKDESC.Location = New System.Drawing.Point(50, 96)
        Me.CheckBoxLPTKDESC.Name = "CheckBoxLPTKDESC"
        Me.CheckBoxLPTKDESC.Size = New System.Drawing.Size(107, 17)
        Me.CheckBoxLPTKDESC.TabIndex = 2
        Me.CheckBoxLPTKDESC.Text = "Tank Description"
        Me.CheckBoxLPTKDESC.UseVisualStyleBackColor = True
        '
        'CheckBoxLPAD1
        '
        Me.CheckBoxLPAD1.AutoSize = True
        Me.CheckBoxLPAD1.Location = New System.Drawing.Point(50, 119)
        Me.CheckBoxLPAD1.Name = "CheckBoxLPAD1"
        Me.CheckBoxLPAD1.Size = New System.Drawing.Size(67, 17)
        Me.CheckBoxLPAD1.TabIndex = 3
        Me.CheckBoxLPAD1.Text = "Address "
        Me.CheckBoxLPAD1.UseVisualStyleBackColor = True
        '
        'CheckBoxFILL
        '
        Me.CheckBoxFILL.AutoSize = True
        Me.CheckBoxFILL.Location = New System.Drawing.Point(233, 50)
        Me.CheckBoxFILL.Name = "CheckBoxFILL"
        Me.CheckBoxFILL.Size = New System.Drawing.Size(47, 17)
        Me.CheckBoxFILL.TabIndex = 4
        Me.CheckBoxFILL.Text = "FILL"
        Me.CheckBoxFILL.UseVisualStyleBackColor = True
        '
        'CheckBoxLPCITY
        '
        Me.CheckBoxLPCITY.AutoSize = True
        Me.CheckBoxLPCITY.Location = New System.Drawing.Point(50, 142)
        Me.CheckBoxLPCITY.Name = "CheckBoxLPCITY"
        Me.CheckBoxLPCITY.Size = New System.Drawing.Size(43, 17)
        Me.CheckBoxLPCITY.TabIndex = 5
        Me.CheckBoxLPCITY.Text = "City"
        Me.CheckBoxLPCITY.UseVisualStyleBackColor = True
        '
        'CheckBoxLPST
        '
        Me.CheckBoxLPST.AutoSize = True
        Me.CheckBoxLPST.Location = New System.Drawing.Point(50, 165)
        Me.CheckBoxLPST.Name = "CheckBoxLPST"
        Me.CheckBoxLPST.Size = New System.Drawing.Size(51, 17)
        Me.CheckBoxLPST.TabIndex = 6
        Me.CheckBoxLPST.Text = "State"
        Me.CheckBoxLPST.UseVisualStyleBackColor = True
        '
        'CheckBoxLPCOD
        '
        Me.CheckBoxLPCOD.AutoSize = True
        Me.CheckBoxLPCOD.Location = New System.Drawing.Point(50, 188)
        Me.CheckBoxLPCOD.Name = "CheckBoxLPCOD"
        Me.CheckBoxLPCOD.Size = New System.Drawing.Size(49, 17)
        Me.CheckBoxLPCOD.TabIndex = 7
        Me.CheckBoxLPCOD.Text = "COD"
        Me.CheckBoxLPCOD.UseVisualStyleBackColor = True
        '
        'CheckBoxLPCBAL
        '
        Me.CheckBoxLPCBAL.AutoSize = True
        Me.CheckBoxLPCBAL.Location = New System.Drawing.Point(50, 211)
        Me.CheckBoxLPCBAL.Name = "CheckBoxLPCBAL"
        Me.CheckBoxLPCBAL.Size = New System.Drawing.Size(65, 17)
        Me.CheckBoxLPCBAL.TabIndex = 8
        Me.CheckBoxLPCBAL.Text = "Balance"
        Me.CheckBoxLPCBAL.UseVisualStyleBackColor = True
        '
        'CheckBoxLPDTYPE
        '
        Me.CheckBoxLPDTYPE.AutoSize = True
        Me.CheckBoxLPDTYPE.Location = New System.Drawing.Point(50, 234)
        Me.CheckBoxLPDTYPE.Name = "CheckBoxLPDTYPE"
        Me.CheckBoxLPDTYPE.Size = New System.Drawing.Size(91, 17)
        Me.CheckBoxLPDTYPE.TabIndex = 9
        Me.CheckBoxLPDTYPE.Text = "Delivery Type"
        Me.CheckBoxLPDTYPE.UseVisualStyleBackColor = True
        '
        'CheckBoxLPDRVR
        '
        Me.CheckBoxLPDRVR.AutoSize = True
        Me.CheckBoxLPDRVR.Location = New System.Drawing.Point(50, 257)
        Me.CheckBoxLPDRVR.Name = "CheckBoxLPDRVR"
        Me.CheckBoxLPDRVR.Size = New System.Drawing.Size(54, 17)
        Me.CheckBoxLPDRVR.TabIndex = 10
        Me.CheckBoxLPDRVR.Text = "Driver"
        Me.CheckBoxLPDRVR.UseVisualStyleBackColor = True
        '
        'CheckBoxLPROUT
        '
        Me.CheckBoxLPROUT.AutoSize = True
        Me.CheckBoxLPROUT.Location = New System.Drawing.Point(50, 280)
        Me.CheckBoxLPROUT.Name = "CheckBoxLPROUT"
        Me.CheckBoxLPROUT.Size = New System.Drawing.Size(55, 17)
        Me.CheckBoxLPROUT.TabIndex = 11
        Me.CheckBoxLPROUT.Text = "Route"
        Me.CheckBoxLPROUT.UseVisualStyleBackColor = True
        '
        'CheckBoxLPCDATE
        '
        Me.CheckBoxLPCDATE.AutoSize = True
        Me.CheckBoxLPCDATE.Location = New System.Drawing.Point(50, 303)
        Me.CheckBoxLPCDATE.Name = "CheckBoxLPCDATE"
        Me.CheckBoxLPCDATE.Size = New System.Drawing.Size(80, 17)
        Me.CheckBoxLPCDATE.TabIndex = 12
        Me.CheckBoxLPCDATE.Text = "Call in Date"
        Me.CheckBoxLPCDATE.UseVisualStyleBackColor = True
        '
        'CheckBoxLPNXDD
        '
        Me.CheckBoxLPNXDD.AutoSize = True
        Me.CheckBoxLPNXDD.Location = New System.Drawing.Point(233, 73)
        Me.CheckBoxLPNXDD.Name = "CheckBoxLPNXDD"
        Me.CheckBoxLPNXDD.Size = New System.Drawing.Size(67, 17)
        Me.CheckBoxLPNXDD.TabIndex = 13
        Me.CheckBoxLPNXDD.Text = "Next DD"
        Me.CheckBoxLPNXDD.UseVisualStyleBackColor = True
        '
        'CheckBoxLPCFDT
        '
        Me.CheckBoxLPCFDT.AutoSize = True
        Me.CheckBoxLPCFDT.Location = New System.Drawing.Point(233, 96)
        Me.CheckBoxLPCFDT.Name = "CheckBoxLPCFDT"
        Me.CheckBoxLPCFDT.Size = New System.Drawing.Size(115, 17)
        Me.CheckBoxLPCFDT.TabIndex = 14
        Me.CheckBoxLPCFDT.Text = "Computed Fill Date"
        Me.CheckBoxLPCFDT.UseVisualStyleBackColor = True
        '
        'CheckBoxLPPFULL
        '
        Me.CheckBoxLPPFULL.AutoSize = True
        Me.CheckBoxLPPFULL.Location = New System.Drawing.Point(233, 119)
        Me.CheckBoxLPPFULL.Name = "CheckBoxLPPFULL"
        Me.CheckBoxLPPFULL.Size = New System.Drawing.Size(53, 17)
        Me.CheckBoxLPPFULL.TabIndex = 15
        Me.CheckBoxLPPFULL.Text = "% Full"
        Me.CheckBoxLPPFULL.UseVisualStyleBackColor = True
        '
        'CheckBoxLPQTY
        '
        Me.CheckBoxLPQTY.AutoSize = True
        Me.CheckBoxLPQTY.Location = New System.Drawing.Point(233, 142)
        Me.CheckBoxLPQTY.Name = "CheckBoxLPQTY"
        Me.CheckBoxLPQTY.Size = New System.Drawing.Size(48, 17)
        Me.CheckBoxLPQTY.TabIndex = 16
        Me.CheckBoxLPQTY.Text = "QTY"
        Me.CheckBoxLPQTY.UseVisualStyleBackColor = True
        '
        'CheckBoxLPSCHD
        '
        Me.CheckBoxLPSCHD.AutoSize = True
        Me.CheckBoxLPSCHD.Location = New System.Drawing.Point(233, 165)
        Me.CheckBoxLPSCHD.Name = "CheckBoxLPSCHD"
        Me.CheckBoxLPSCHD.Size = New System.Drawing.Size(77, 17)
        Me.CheckBoxLPSCHD.TabIndex = 17
        Me.CheckBoxLPSCHD.Text = "Scheduled"
        Me.CheckBoxLPSCHD.UseVisualStyleBackColor = True
        '
        'CheckBoxLPSSEQ
        '
        Me.CheckBoxLPSSEQ.AutoSize = True
        Me.CheckBoxLPSSEQ.Location = New System.Drawing.Point(233, 188)
        Me.CheckBoxLPSSEQ.Name = "CheckBoxLPSSEQ"
        Me.CheckBoxLPSSEQ.Size = New System.Drawing.Size(129, 17)
        Me.CheckBoxLPSSEQ.TabIndex = 18
        Me.CheckBoxLPSSEQ.Text = "Scheduled Sequence"
        Me.CheckBoxLPSSEQ.UseVisualStyleBackColor = True
        '
        'CheckBoxLPSTRUCK
        '
        Me.CheckBoxLPSTRUCK.AutoSize = True
        Me.CheckBoxLPSTRUCK.Location = New System.Drawing.Point(233, 211)
        Me.CheckBoxLPSTRUCK.Name = "CheckBoxLPSTRUCK"
        Me.CheckBoxLPSTRUCK.Size = New System.Drawing.Size(54, 17)
        Me.CheckBoxLPSTRUCK.TabIndex = 19
        Me.CheckBoxLPSTRUCK.Text = "Truck"
        Me.CheckBoxLPSTRUCK.UseVisualStyleBackColor = True
        '
        'CheckBoxLPSDATE
        '
        Me.CheckBoxLPSDATE.AutoSize = True
        Me.CheckBoxLPSDATE.Location = New System.Drawing.Point(233, 234)
        Me.CheckBoxLPSDATE.Name = "CheckBoxLPSDATE"
        Me.CheckBoxLPSDATE.Size = New System.Drawing.Size(103, 17)
        Me.CheckBoxLPSDATE.TabIndex = 20
        Me.CheckBoxLPSDATE.Text = "Scheduled Date"
        Me.CheckBoxLPSDATE.UseVisualStyleBackColor = True
        '
        'CheckBoxLPCALL
        '
        Me.CheckBoxLPCALL.AutoSize = True
        Me.CheckBoxLPCALL.Location = New System.Drawing.Point(233, 257)
        Me.CheckBoxLPCALL.Name = "CheckBoxLPCALL"
        Me.CheckBoxLPCALL.Size = New System.Drawing.Size(43, 17)
        Me.CheckBoxLPCALL.TabIndex = 22
        Me.CheckBoxLPCALL.Text = "Call"
        Me.CheckBoxLPCALL.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(35, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(315, 16)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "Check Boxes to Show Fields on Dispatching Screen"
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(187, 497)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 25
        Me.ButtonOK.Text = "&OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Location = New System.Drawing.Point(268, 497)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 26
        Me.ButtonCancel.Text = "&Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonReset
        '
        Me.ButtonReset.Location = New System.Drawing.Point(42, 497)
        Me.ButtonReset.Name = "ButtonReset"
        Me.ButtonReset.Size = New System.Drawing.Size(75, 23)
        Me.ButtonReset.TabIndex = 27
        Me.ButtonReset.Text = "&Reset"
        Me.ButtonReset.UseVisualStyleBackColor = True
        '
        'CheckBoxTankSeq
        '
        Me.CheckBoxTankSeq.AutoSize = True
        Me.CheckBoxTankSeq.Location = New System.Drawing.Point(233, 280)
        Me.CheckBoxTankSeq.Name = "CheckBoxTankSeq"
        Me.CheckBoxTankSeq.Size = New System.Drawing.Size(103, 17)
        Me.CheckBoxTankSeq.TabIndex = 28
        Me.CheckBoxTankSeq.Text = "Tank Sequence"
        Me.CheckBoxTankSeq.UseVisualStyleBackColor = True
        '
        'CheckContract
        '
        Me.CheckContract.AutoSize = True
        Me.CheckContract.Location = New System.Drawing.Point(50, 326)
        Me.CheckContract.Name = "CheckContract"
        Me.CheckContract.Size = New System.Drawing.Size(73, 17)
        Me.CheckContract.TabIndex = 29
        Me.CheckContract.Text = "Contract#"
        Me.CheckContract.UseVisualStyleBackColor = True
        '
        'CheckPriceType
        '
        Me.CheckPriceType.AutoSize = True
        Me.CheckPriceType.Location = New System.Drawing.Point(233, 303)
        Me.CheckPriceType.Name = "CheckPriceType"
        Me.CheckPriceType.Size = New System.Drawing.Size(77, 17)
        Me.CheckPriceType.TabIndex = 30
        Me.CheckPriceType.Text = "Price Type"
        Me.CheckPriceType.UseVisualStyleBackColor = True
        '
        'CheckPriceLevel
        '
        Me.CheckPriceLevel.AutoSize = True
        Me.CheckPriceLevel.Location = New System.Drawing.Point(50, 349)
        Me.CheckPriceLevel.Name = "CheckPriceLevel"
        Me.CheckPriceLevel.Size = New System.Drawing.Size(79, 17)
        Me.CheckPriceLevel.TabIndex = 31
        Me.CheckPriceLevel.Text = "Price Level"
        Me.CheckPriceLevel.UseVisualStyleBackColor = True
        '
        'CheckBoxBillTo
        '
        Me.CheckBoxBillTo.AutoSize = True
        Me.CheckBoxBillTo.Location = New System.Drawing.Point(50, 372)
        Me.CheckBoxBillTo.Name = "CheckBoxBillTo"
        Me.CheckBoxBillTo.Size = New System.Drawing.Size(55, 17)
        Me.CheckBoxBillTo.TabIndex = 32
        Me.CheckBoxBillTo.Text = "Bill To"
        Me.CheckBoxBillTo.UseVisualStyleBackColor = True
        '
        'CheckLong
        '
        Me.CheckLong.AutoSize = True
        Me.CheckLong.Location = New System.Drawing.Point(233, 349)
        Me.CheckLong.Name = "CheckLong"
        Me.CheckLong.Size = New System.Drawing.Size(50, 17)
        Me.CheckLong.TabIndex = 33
        Me.CheckLong.Text = "Long"
        Me.CheckLong.UseVisualStyleBackColor = True
        '
        'CheckLat
        '
        Me.CheckLat.AutoSize = True
        Me.CheckLat.Location = New System.Drawing.Point(233, 326)
        Me.CheckLat.Name = "CheckLat"
        Me.CheckLat.Size = New System.Drawing.Size(41, 17)
        Me.CheckLat.TabIndex = 34
        Me.CheckLat.Text = "Lat"
        Me.CheckLat.UseVisualStyleBackColor = True
        '
        'CheckTownShip
        '
        Me.CheckTownShip.AutoSize = True
        Me.CheckTownShip.Location = New System.Drawing.Point(50, 395)
        Me.CheckTownShip.Name = "CheckTownShip"
        Me.CheckTownShip.Size = New System.Drawing.Size(72, 17)
        Me.CheckTownShip.TabIndex = 35
        Me.CheckTownShip.Text = "Township"
        Me.CheckTownShip.UseVisualStyleBackColor = True
        '
        'CheckOpenComment1
        '
        Me.CheckOpenComment1.AutoSize = True
        Me.CheckOpenComment1.Location = New System.Drawing.Point(233, 372)
        Me.CheckOpenComment1.Name = "CheckOpenComment1"
        Me.CheckOpenComment1.Size = New System.Drawing.Size(108, 17)
        Me.CheckOpenComment1.TabIndex = 36
        Me.CheckOpenComment1.Text = "Open Comment 1"
        Me.CheckOpenComment1.UseVisualStyleBackColor = True
        '
        'CheckCounty
        '
        Me.CheckCounty.AutoSize = True
        Me.CheckCounty.Location = New System.Drawing.Point(233, 395)
        Me.CheckCounty.Name = "CheckCounty"
        Me.CheckCounty.Size = New System.Drawing.Size(59, 17)
        Me.CheckCounty.TabIndex = 37
        Me.CheckCounty.Text = "County"
        Me.CheckCounty.UseVisualStyleBackColor = True
        '
        'CheckRunOut
        '
        Me.CheckRunOut.AutoSize = True
        Me.CheckRunOut.Location = New System.Drawing.Point(233, 418)
        Me.CheckRunOut.Name = "CheckRunOut"
        Me.CheckRunOut.Size = New System.Drawing.Size(66, 17)
        Me.CheckRunOut.TabIndex = 39
        Me.CheckRunOut.Text = "Run Out"
        Me.CheckRunOut.UseVisualStyleBackColor = True
        '
        'CheckLeak
        '
        Me.CheckLeak.AutoSize = True
        Me.CheckLeak.Location = New System.Drawing.Point(50, 418)
        Me.CheckLeak.Name = "CheckLeak"
        Me.CheckLeak.Size = New System.Drawing.Size(84, 17)
        Me.CheckLeak.TabIndex = 38
        Me.CheckLeak.Text = "Leak Check"
        Me.CheckLeak.UseVisualStyleBackColor = True
        '
        'Checkover90
        '
        Me.Checkover90.AutoSize = True
        Me.Checkover90.Location = New System.Drawing.Point(50, 441)
        Me.Checkover90.Name = "Checkover90"
        Me.Checkover90.Size = New System.Drawing.Size(64, 17)
        Me.Checkover90.TabIndex = 40
        Me.Checkover90.Text = "Over 90"
        Me.Checkover90.UseVisualStyleBackColor = True
        '
        'CheckLastFill
        '
        Me.CheckLastFill.AutoSize = True
        Me.CheckLastFill.Location = New System.Drawing.Point(233, 441)
        Me.CheckLastFill.Name = "CheckLastFill"
        Me.CheckLastFill.Size = New System.Drawing.Size(61, 17)
        Me.CheckLastFill.TabIndex = 41
        Me.CheckLastFill.Text = "Last Fill"
        Me.CheckLastFill.UseVisualStyleBackColor = True
        '
        'CheckContact
        '
        Me.CheckContact.AutoSize = True
        Me.CheckContact.Location = New System.Drawing.Point(50, 464)
        Me.CheckContact.Name = "CheckContact"
        Me.CheckContact.Size = New System.Drawing.Size(63, 17)
        Me.CheckContact.TabIndex = 42
        Me.CheckContact.Text = "Contact"
        Me.CheckContact.UseVisualStyleBackColor = True
        '
        'CheckCallComment
        '
        Me.CheckCallComment.AutoSize = True
        Me.CheckCallComment.Location = New System.Drawing.Point(233, 464)
        Me.CheckCallComment.Name = "CheckCallComment"
        Me.CheckCallComment.Size = New System.Drawing.Size(90, 17)
        Me.CheckCallComment.TabIndex = 43
        Me.CheckCallComment.Text = "Call Comment"
        Me.CheckCallComment.UseVisualStyleBackColor = True
        '
        'HideDeliveries
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(440, 539)
        Me.Controls.Add(Me.CheckCallComment)
        Me.Controls.Add(Me.CheckContact)
        Me.Controls.Add(Me.CheckLastFill)
        Me.Controls.Add(Me.Checkover90)
        Me.Controls.Add(Me.CheckRunOut)
        Me.Controls.Add(Me.CheckLeak)
        Me.Controls.Add(Me.CheckCounty)
        Me.Controls.Add(Me.CheckOpenComment1)
        Me.Controls.Add(Me.CheckTownShip)
        Me.Controls.Add(Me.CheckLat)
        Me.Controls.Add(Me.CheckLong)
        Me.Controls.Add(Me.CheckBoxBillTo)
        Me.Controls.Add(Me.CheckPriceLevel)
        Me.Controls.Add(Me.CheckPriceType)
        Me.Controls.Add(Me.CheckContract)
        Me.Controls.Add(Me.CheckBoxTankSeq)
        Me.Controls.Add(Me.ButtonReset)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CheckBoxLPCALL)
        Me.Controls.Add(Me.CheckBoxLPSDATE)
        Me.Controls.Add(Me.CheckBoxLPSTRUCK)
        Me.Controls.Add(Me.CheckBoxLPSSEQ)
        Me.Controls.Add(Me.CheckBoxLPSCHD)
        Me.Controls.Add(Me.CheckBoxLPQTY)
        Me.Controls.Add(Me.CheckBoxLPPFULL)
        Me.Controls.Add(Me.CheckBoxLPCFDT)
        Me.Controls.Add(Me.CheckBoxLPNXDD)
        Me.Controls.Add(Me.CheckBoxLPCDATE)
        Me.Controls.Add(Me.CheckBoxLPROUT)
        Me.Controls.Add(Me.CheckBoxLPDRVR)
        Me.Controls.Add(Me.CheckBoxLPDTYPE)
        Me.Controls.Add(Me.CheckBoxLPCBAL)
        Me.Controls.Add(Me.CheckBoxLPCOD)
        Me.Controls.Add(Me.CheckBoxLPST)
        Me.Controls.Add(Me.CheckBoxLPCITY)
        Me.Controls.Add(Me.CheckBoxFILL)
        Me.Controls.Add(Me.CheckBoxLPAD1)
        Me.Controls.Add(Me.CheckBoxLPTKDESC)
        Me.Controls.Add(Me.CheckBoxLPNAME)
        Me.Controls.Add(Me.CheckBoxLPCNO)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "HideDeliveries"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Hide Columns on Dispatch Screen"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CheckBoxLPCNO As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxLPNAME As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxLPTKDESC As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxLPAD1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxFILL As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxLPCITY As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxLPST As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxLPCOD As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxLPCBAL As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxLPDTYPE As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxLPDRVR As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxLPROUT As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxLPCDATE As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxLPNXDD As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxLPCFDT As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxLPPFULL As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxLPQTY As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxLPSCHD As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxLPSSEQ As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxLPSTRUCK As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxLPSDATE As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxLPCALL As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonReset As System.Windows.Forms.Button
    Friend WithEvents CheckBoxTankSeq As System.Windows.Forms.CheckBox
    Friend WithEvents CheckContract As System.Windows.Forms.CheckBox
    Friend WithEvents CheckPriceType As System.Windows.Forms.CheckBox
    Friend WithEvents CheckPriceLevel As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxBillTo As System.Windows.Forms.CheckBox
    Friend WithEvents CheckLong As System.Windows.Forms.CheckBox
    Friend WithEvents CheckLat As System.Windows.Forms.CheckBox
    Friend WithEvents CheckTownShip As System.Windows.Forms.CheckBox
    Friend WithEvents CheckOpenComment1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckCounty As System.Windows.Forms.CheckBox
    Friend WithEvents CheckRunOut As System.Windows.Forms.CheckBox
    Friend WithEvents CheckLeak As System.Windows.Forms.CheckBox
    Friend WithEvents Checkover90 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckLastFill As System.Windows.Forms.CheckBox
    Friend WithEvents CheckContact As System.Windows.Forms.CheckBox
    Friend WithEvents CheckCallComment As System.Windows.Forms.CheckBox
End Class
