<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HideDriverDeliveries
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
        Me.ButtonReset = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CheckBoxLPCALL = New System.Windows.Forms.CheckBox()
        Me.CheckBoxLPSDATE = New System.Windows.Forms.CheckBox()
        Me.CheckBoxLPSTRUCK = New System.Windows.Forms.CheckBox()
        Me.CheckBoxLPSSEQ = New System.Windows.Forms.CheckBox()
        Me.CheckBoxLPSCHD = New System.Windows.Forms.CheckBox()
        Me.CheckBoxLPQTY = New System.Windows.Forms.CheckBox()
        Me.CheckBoxLPPFULL = New System.Windows.Forms.CheckBox()
        Me.CheckBoxLPCFDT = New System.Windows.Forms.CheckBox()
        Me.CheckBoxLPNXDD = New System.Windows.Forms.CheckBox()
        Me.CheckBoxLPCDATE = New System.Windows.Forms.CheckBox()
        Me.CheckBoxLPROUT = New System.Windows.Forms.CheckBox()
        Me.CheckBoxLPDRVR = New System.Windows.Forms.CheckBox()
        Me.CheckBoxLPCBAL = New System.Windows.Forms.CheckBox()
        Me.CheckBoxLPCOD = New System.Windows.Forms.CheckBox()
        Me.CheckBoxLPST = New System.Windows.Forms.CheckBox()
        Me.CheckBoxLPCITY = New System.Windows.Forms.CheckBox()
        Me.CheckBoxFILL = New System.Windows.Forms.CheckBox()
        Me.CheckBoxLPAD1 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxLPTKDESC = New System.Windows.Forms.CheckBox()
        Me.CheckBoxLPNAME = New System.Windows.Forms.CheckBox()
        Me.CheckContact = New System.Windows.Forms.CheckBox()
        Me.CheckBoxTankSeq = New System.Windows.Forms.CheckBox()
        Me.CheckBoxBillTo = New System.Windows.Forms.CheckBox()
        Me.CheckPriceType = New System.Windows.Forms.CheckBox()
        Me.CheckLat = New System.Windows.Forms.CheckBox()
        Me.CheckLong = New System.Windows.Forms.CheckBox()
        Me.CheckDeliveryType = New System.Windows.Forms.CheckBox()
        Me.CheckTownship = New System.Windows.Forms.CheckBox()
        Me.CheckPriceLevel = New System.Windows.Forms.CheckBox()
        Me.CheckContract = New System.Windows.Forms.CheckBox()
        Me.CheckOpenComment = New System.Windows.Forms.CheckBox()
        Me.CheckLeak = New System.Windows.Forms.CheckBox()
        Me.CheckRunOut = New System.Windows.Forms.CheckBox()
        Me.CheckCallInDate = New System.Windows.Forms.CheckBox()
        Me.CheckCallInTime = New System.Windows.Forms.CheckBox()
        Me.CheckItem = New System.Windows.Forms.CheckBox()
        Me.CheckPctFull = New System.Windows.Forms.CheckBox()
        Me.CheckLongComment = New System.Windows.Forms.CheckBox()
        Me.checkRouteSeq = New System.Windows.Forms.CheckBox()
        Me.CheckNewCall = New System.Windows.Forms.CheckBox()
        Me.CheckCallUPR = New System.Windows.Forms.CheckBox()
        Me.checkLastDeliveryDate = New System.Windows.Forms.CheckBox()
        Me.CheckPayType = New System.Windows.Forms.CheckBox()
        Me.Checktanksize = New System.Windows.Forms.CheckBox()
        Me.Checkfixeddays = New System.Windows.Forms.CheckBox()
        Me.Checkkfactor = New System.Windows.Forms.CheckBox()
        Me.Checktankgroup = New System.Windows.Forms.CheckBox()
        Me.CheckPO = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'ButtonReset
        '
        Me.ButtonReset.Location = New System.Drawing.Point(44, 651)
        Me.ButtonReset.Name = "ButtonReset"
        Me.ButtonReset.Size = New System.Drawing.Size(75, 23)
        Me.ButtonReset.TabIndex = 54
        Me.ButtonReset.Text = "&Reset"
        Me.ButtonReset.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Location = New System.Drawing.Point(270, 651)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 53
        Me.ButtonCancel.Text = "&Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(189, 651)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 52
        Me.ButtonOK.Text = "&OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(38, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(304, 16)
        Me.Label1.TabIndex = 51
        Me.Label1.Text = "Check Boxes to Show Fields on Deliveries Screen"
        '
        'CheckBoxLPCALL
        '
        Me.CheckBoxLPCALL.AutoSize = True
        Me.CheckBoxLPCALL.Location = New System.Drawing.Point(222, 280)
        Me.CheckBoxLPCALL.Name = "CheckBoxLPCALL"
        Me.CheckBoxLPCALL.Size = New System.Drawing.Size(43, 17)
        Me.CheckBoxLPCALL.TabIndex = 49
        Me.CheckBoxLPCALL.Text = "Call"
        Me.CheckBoxLPCALL.UseVisualStyleBackColor = True
        '
        'CheckBoxLPSDATE
        '
        Me.CheckBoxLPSDATE.AutoSize = True
        Me.CheckBoxLPSDATE.Location = New System.Drawing.Point(222, 257)
        Me.CheckBoxLPSDATE.Name = "CheckBoxLPSDATE"
        Me.CheckBoxLPSDATE.Size = New System.Drawing.Size(103, 17)
        Me.CheckBoxLPSDATE.TabIndex = 48
        Me.CheckBoxLPSDATE.Text = "Scheduled Date"
        Me.CheckBoxLPSDATE.UseVisualStyleBackColor = True
        '
        'CheckBoxLPSTRUCK
        '
        Me.CheckBoxLPSTRUCK.AutoSize = True
        Me.CheckBoxLPSTRUCK.Location = New System.Drawing.Point(222, 234)
        Me.CheckBoxLPSTRUCK.Name = "CheckBoxLPSTRUCK"
        Me.CheckBoxLPSTRUCK.Size = New System.Drawing.Size(54, 17)
        Me.CheckBoxLPSTRUCK.TabIndex = 47
        Me.CheckBoxLPSTRUCK.Text = "Truck"
        Me.CheckBoxLPSTRUCK.UseVisualStyleBackColor = True
        '
        'CheckBoxLPSSEQ
        '
        Me.CheckBoxLPSSEQ.AutoSize = True
        Me.CheckBoxLPSSEQ.Location = New System.Drawing.Point(222, 211)
        Me.CheckBoxLPSSEQ.Name = "CheckBoxLPSSEQ"
        Me.CheckBoxLPSSEQ.Size = New System.Drawing.Size(129, 17)
        Me.CheckBoxLPSSEQ.TabIndex = 46
        Me.CheckBoxLPSSEQ.Text = "Scheduled Sequence"
        Me.CheckBoxLPSSEQ.UseVisualStyleBackColor = True
        '
        'CheckBoxLPSCHD
        '
        Me.CheckBoxLPSCHD.AutoSize = True
        Me.CheckBoxLPSCHD.Location = New System.Drawing.Point(222, 188)
        Me.CheckBoxLPSCHD.Name = "CheckBoxLPSCHD"
        Me.CheckBoxLPSCHD.Size = New System.Drawing.Size(77, 17)
        Me.CheckBoxLPSCHD.TabIndex = 45
        Me.CheckBoxLPSCHD.Text = "Scheduled"
        Me.CheckBoxLPSCHD.UseVisualStyleBackColor = True
        '
        'CheckBoxLPQTY
        '
        Me.CheckBoxLPQTY.AutoSize = True
        Me.CheckBoxLPQTY.Location = New System.Drawing.Point(222, 165)
        Me.CheckBoxLPQTY.Name = "CheckBoxLPQTY"
        Me.CheckBoxLPQTY.Size = New System.Drawing.Size(48, 17)
        Me.CheckBoxLPQTY.TabIndex = 44
        Me.CheckBoxLPQTY.Text = "QTY"
        Me.CheckBoxLPQTY.UseVisualStyleBackColor = True
        '
        'CheckBoxLPPFULL
        '
        Me.CheckBoxLPPFULL.AutoSize = True
        Me.CheckBoxLPPFULL.Location = New System.Drawing.Point(222, 142)
        Me.CheckBoxLPPFULL.Name = "CheckBoxLPPFULL"
        Me.CheckBoxLPPFULL.Size = New System.Drawing.Size(53, 17)
        Me.CheckBoxLPPFULL.TabIndex = 43
        Me.CheckBoxLPPFULL.Text = "% Full"
        Me.CheckBoxLPPFULL.UseVisualStyleBackColor = True
        '
        'CheckBoxLPCFDT
        '
        Me.CheckBoxLPCFDT.AutoSize = True
        Me.CheckBoxLPCFDT.Location = New System.Drawing.Point(222, 119)
        Me.CheckBoxLPCFDT.Name = "CheckBoxLPCFDT"
        Me.CheckBoxLPCFDT.Size = New System.Drawing.Size(115, 17)
        Me.CheckBoxLPCFDT.TabIndex = 42
        Me.CheckBoxLPCFDT.Text = "Computed Fill Date"
        Me.CheckBoxLPCFDT.UseVisualStyleBackColor = True
        '
        'CheckBoxLPNXDD
        '
        Me.CheckBoxLPNXDD.AutoSize = True
        Me.CheckBoxLPNXDD.Location = New System.Drawing.Point(222, 96)
        Me.CheckBoxLPNXDD.Name = "CheckBoxLPNXDD"
        Me.CheckBoxLPNXDD.Size = New System.Drawing.Size(67, 17)
        Me.CheckBoxLPNXDD.TabIndex = 41
        Me.CheckBoxLPNXDD.Text = "Next DD"
        Me.CheckBoxLPNXDD.UseVisualStyleBackColor = True
        '
        'CheckBoxLPCDATE
        '
        Me.CheckBoxLPCDATE.AutoSize = True
        Me.CheckBoxLPCDATE.Location = New System.Drawing.Point(53, 326)
        Me.CheckBoxLPCDATE.Name = "CheckBoxLPCDATE"
        Me.CheckBoxLPCDATE.Size = New System.Drawing.Size(104, 17)
        Me.CheckBoxLPCDATE.TabIndex = 40
        Me.CheckBoxLPCDATE.Text = "Requested Date"
        Me.CheckBoxLPCDATE.UseVisualStyleBackColor = True
        '
        'CheckBoxLPROUT
        '
        Me.CheckBoxLPROUT.AutoSize = True
        Me.CheckBoxLPROUT.Location = New System.Drawing.Point(53, 303)
        Me.CheckBoxLPROUT.Name = "CheckBoxLPROUT"
        Me.CheckBoxLPROUT.Size = New System.Drawing.Size(55, 17)
        Me.CheckBoxLPROUT.TabIndex = 39
        Me.CheckBoxLPROUT.Text = "Route"
        Me.CheckBoxLPROUT.UseVisualStyleBackColor = True
        '
        'CheckBoxLPDRVR
        '
        Me.CheckBoxLPDRVR.AutoSize = True
        Me.CheckBoxLPDRVR.Location = New System.Drawing.Point(53, 280)
        Me.CheckBoxLPDRVR.Name = "CheckBoxLPDRVR"
        Me.CheckBoxLPDRVR.Size = New System.Drawing.Size(54, 17)
        Me.CheckBoxLPDRVR.TabIndex = 38
        Me.CheckBoxLPDRVR.Text = "Driver"
        Me.CheckBoxLPDRVR.UseVisualStyleBackColor = True
        '
        'CheckBoxLPCBAL
        '
        Me.CheckBoxLPCBAL.AutoSize = True
        Me.CheckBoxLPCBAL.Location = New System.Drawing.Point(53, 234)
        Me.CheckBoxLPCBAL.Name = "CheckBoxLPCBAL"
        Me.CheckBoxLPCBAL.Size = New System.Drawing.Size(65, 17)
        Me.CheckBoxLPCBAL.TabIndex = 36
        Me.CheckBoxLPCBAL.Text = "Balance"
        Me.CheckBoxLPCBAL.UseVisualStyleBackColor = True
        '
        'CheckBoxLPCOD
        '
        Me.CheckBoxLPCOD.AutoSize = True
        Me.CheckBoxLPCOD.Location = New System.Drawing.Point(53, 211)
        Me.CheckBoxLPCOD.Name = "CheckBoxLPCOD"
        Me.CheckBoxLPCOD.Size = New System.Drawing.Size(49, 17)
        Me.CheckBoxLPCOD.TabIndex = 35
        Me.CheckBoxLPCOD.Text = "COD"
        Me.CheckBoxLPCOD.UseVisualStyleBackColor = True
        '
        'CheckBoxLPST
        '
        Me.CheckBoxLPST.AutoSize = True
        Me.CheckBoxLPST.Location = New System.Drawing.Point(53, 188)
        Me.CheckBoxLPST.Name = "CheckBoxLPST"
        Me.CheckBoxLPST.Size = New System.Drawing.Size(51, 17)
        Me.CheckBoxLPST.TabIndex = 34
        Me.CheckBoxLPST.Text = "State"
        Me.CheckBoxLPST.UseVisualStyleBackColor = True
        '
        'CheckBoxLPCITY
        '
        Me.CheckBoxLPCITY.AutoSize = True
        Me.CheckBoxLPCITY.Location = New System.Drawing.Point(53, 165)
        Me.CheckBoxLPCITY.Name = "CheckBoxLPCITY"
        Me.CheckBoxLPCITY.Size = New System.Drawing.Size(43, 17)
        Me.CheckBoxLPCITY.TabIndex = 33
        Me.CheckBoxLPCITY.Text = "City"
        Me.CheckBoxLPCITY.UseVisualStyleBackColor = True
        '
        'CheckBoxFILL
        '
        Me.CheckBoxFILL.AutoSize = True
        Me.CheckBoxFILL.Location = New System.Drawing.Point(53, 257)
        Me.CheckBoxFILL.Name = "CheckBoxFILL"
        Me.CheckBoxFILL.Size = New System.Drawing.Size(47, 17)
        Me.CheckBoxFILL.TabIndex = 32
        Me.CheckBoxFILL.Text = "FILL"
        Me.CheckBoxFILL.UseVisualStyleBackColor = True
        '
        'CheckBoxLPAD1
        '
        Me.CheckBoxLPAD1.AutoSize = True
        Me.CheckBoxLPAD1.Location = New System.Drawing.Point(53, 142)
        Me.CheckBoxLPAD1.Name = "CheckBoxLPAD1"
        Me.CheckBoxLPAD1.Size = New System.Drawing.Size(64, 17)
        Me.CheckBoxLPAD1.TabIndex = 31
        Me.CheckBoxLPAD1.Text = "Address"
        Me.CheckBoxLPAD1.UseVisualStyleBackColor = True
        '
        'CheckBoxLPTKDESC
        '
        Me.CheckBoxLPTKDESC.AutoSize = True
        Me.CheckBoxLPTKDESC.Location = New System.Drawing.Point(53, 119)
        Me.CheckBoxLPTKDESC.Name = "CheckBoxLPTKDESC"
        Me.CheckBoxLPTKDESC.Size = New System.Drawing.Size(107, 17)
        Me.CheckBoxLPTKDESC.TabIndex = 30
        Me.CheckBoxLPTKDESC.Text = "Tank Description"
        Me.CheckBoxLPTKDESC.UseVisualStyleBackColor = True
        '
        'CheckBoxLPNAME
        '
        Me.CheckBoxLPNAME.AutoSize = True
        Me.CheckBoxLPNAME.Location = New System.Drawing.Point(53, 96)
        Me.CheckBoxLPNAME.Name = "CheckBoxLPNAME"
        Me.CheckBoxLPNAME.Size = New System.Drawing.Size(101, 17)
        Me.CheckBoxLPNAME.TabIndex = 29
        Me.CheckBoxLPNAME.Text = "Customer Name"
        Me.CheckBoxLPNAME.UseVisualStyleBackColor = True
        '
        'CheckContact
        '
        Me.CheckContact.AutoSize = True
        Me.CheckContact.Location = New System.Drawing.Point(53, 73)
        Me.CheckContact.Name = "CheckContact"
        Me.CheckContact.Size = New System.Drawing.Size(63, 17)
        Me.CheckContact.TabIndex = 28
        Me.CheckContact.Text = "Contact"
        Me.CheckContact.UseVisualStyleBackColor = True
        '
        'CheckBoxTankSeq
        '
        Me.CheckBoxTankSeq.AutoSize = True
        Me.CheckBoxTankSeq.Location = New System.Drawing.Point(222, 303)
        Me.CheckBoxTankSeq.Name = "CheckBoxTankSeq"
        Me.CheckBoxTankSeq.Size = New System.Drawing.Size(73, 17)
        Me.CheckBoxTankSeq.TabIndex = 55
        Me.CheckBoxTankSeq.Text = "Tank Seq"
        Me.CheckBoxTankSeq.UseVisualStyleBackColor = True
        '
        'CheckBoxBillTo
        '
        Me.CheckBoxBillTo.AutoSize = True
        Me.CheckBoxBillTo.Location = New System.Drawing.Point(222, 326)
        Me.CheckBoxBillTo.Name = "CheckBoxBillTo"
        Me.CheckBoxBillTo.Size = New System.Drawing.Size(55, 17)
        Me.CheckBoxBillTo.TabIndex = 56
        Me.CheckBoxBillTo.Text = "Bill To"
        Me.CheckBoxBillTo.UseVisualStyleBackColor = True
        '
        'CheckPriceType
        '
        Me.CheckPriceType.AutoSize = True
        Me.CheckPriceType.Location = New System.Drawing.Point(222, 349)
        Me.CheckPriceType.Name = "CheckPriceType"
        Me.CheckPriceType.Size = New System.Drawing.Size(77, 17)
        Me.CheckPriceType.TabIndex = 57
        Me.CheckPriceType.Text = "Price Type"
        Me.CheckPriceType.UseVisualStyleBackColor = True
        '
        'CheckLat
        '
        Me.CheckLat.AutoSize = True
        Me.CheckLat.Location = New System.Drawing.Point(222, 372)
        Me.CheckLat.Name = "CheckLat"
        Me.CheckLat.Size = New System.Drawing.Size(41, 17)
        Me.CheckLat.TabIndex = 58
        Me.CheckLat.Text = "Lat"
        Me.CheckLat.UseVisualStyleBackColor = True
        '
        'CheckLong
        '
        Me.CheckLong.AutoSize = True
        Me.CheckLong.Location = New System.Drawing.Point(222, 396)
        Me.CheckLong.Name = "CheckLong"
        Me.CheckLong.Size = New System.Drawing.Size(50, 17)
        Me.CheckLong.TabIndex = 59
        Me.CheckLong.Text = "Long"
        Me.CheckLong.UseVisualStyleBackColor = True
        '
        'CheckDeliveryType
        '
        Me.CheckDeliveryType.AutoSize = True
        Me.CheckDeliveryType.Location = New System.Drawing.Point(222, 73)
        Me.CheckDeliveryType.Name = "CheckDeliveryType"
        Me.CheckDeliveryType.Size = New System.Drawing.Size(91, 17)
        Me.CheckDeliveryType.TabIndex = 60
        Me.CheckDeliveryType.Text = "Delivery Type"
        Me.CheckDeliveryType.UseVisualStyleBackColor = True
        '
        'CheckTownship
        '
        Me.CheckTownship.AutoSize = True
        Me.CheckTownship.Location = New System.Drawing.Point(53, 395)
        Me.CheckTownship.Name = "CheckTownship"
        Me.CheckTownship.Size = New System.Drawing.Size(72, 17)
        Me.CheckTownship.TabIndex = 61
        Me.CheckTownship.Text = "Township"
        Me.CheckTownship.UseVisualStyleBackColor = True
        '
        'CheckPriceLevel
        '
        Me.CheckPriceLevel.AutoSize = True
        Me.CheckPriceLevel.Location = New System.Drawing.Point(53, 372)
        Me.CheckPriceLevel.Name = "CheckPriceLevel"
        Me.CheckPriceLevel.Size = New System.Drawing.Size(79, 17)
        Me.CheckPriceLevel.TabIndex = 62
        Me.CheckPriceLevel.Text = "Price Level"
        Me.CheckPriceLevel.UseVisualStyleBackColor = True
        '
        'CheckContract
        '
        Me.CheckContract.AutoSize = True
        Me.CheckContract.Location = New System.Drawing.Point(53, 349)
        Me.CheckContract.Name = "CheckContract"
        Me.CheckContract.Size = New System.Drawing.Size(73, 17)
        Me.CheckContract.TabIndex = 63
        Me.CheckContract.Text = "Contract#"
        Me.CheckContract.UseVisualStyleBackColor = True
        '
        'CheckOpenComment
        '
        Me.CheckOpenComment.AutoSize = True
        Me.CheckOpenComment.Location = New System.Drawing.Point(53, 418)
        Me.CheckOpenComment.Name = "CheckOpenComment"
        Me.CheckOpenComment.Size = New System.Drawing.Size(108, 17)
        Me.CheckOpenComment.TabIndex = 64
        Me.CheckOpenComment.Text = "Open Comment 1"
        Me.CheckOpenComment.UseVisualStyleBackColor = True
        '
        'CheckLeak
        '
        Me.CheckLeak.AutoSize = True
        Me.CheckLeak.Location = New System.Drawing.Point(53, 441)
        Me.CheckLeak.Name = "CheckLeak"
        Me.CheckLeak.Size = New System.Drawing.Size(74, 17)
        Me.CheckLeak.TabIndex = 66
        Me.CheckLeak.Text = "Leak Test"
        Me.CheckLeak.UseVisualStyleBackColor = True
        '
        'CheckRunOut
        '
        Me.CheckRunOut.AutoSize = True
        Me.CheckRunOut.Location = New System.Drawing.Point(53, 464)
        Me.CheckRunOut.Name = "CheckRunOut"
        Me.CheckRunOut.Size = New System.Drawing.Size(66, 17)
        Me.CheckRunOut.TabIndex = 65
        Me.CheckRunOut.Text = "Run Out"
        Me.CheckRunOut.UseVisualStyleBackColor = True
        '
        'CheckCallInDate
        '
        Me.CheckCallInDate.AutoSize = True
        Me.CheckCallInDate.Location = New System.Drawing.Point(222, 419)
        Me.CheckCallInDate.Name = "CheckCallInDate"
        Me.CheckCallInDate.Size = New System.Drawing.Size(81, 17)
        Me.CheckCallInDate.TabIndex = 67
        Me.CheckCallInDate.Text = "Call In Date"
        Me.CheckCallInDate.UseVisualStyleBackColor = True
        '
        'CheckCallInTime
        '
        Me.CheckCallInTime.AutoSize = True
        Me.CheckCallInTime.Location = New System.Drawing.Point(222, 442)
        Me.CheckCallInTime.Name = "CheckCallInTime"
        Me.CheckCallInTime.Size = New System.Drawing.Size(81, 17)
        Me.CheckCallInTime.TabIndex = 68
        Me.CheckCallInTime.Text = "Call In Time"
        Me.CheckCallInTime.UseVisualStyleBackColor = True
        '
        'CheckItem
        '
        Me.CheckItem.AutoSize = True
        Me.CheckItem.Location = New System.Drawing.Point(222, 465)
        Me.CheckItem.Name = "CheckItem"
        Me.CheckItem.Size = New System.Drawing.Size(46, 17)
        Me.CheckItem.TabIndex = 69
        Me.CheckItem.Text = "Item"
        Me.CheckItem.UseVisualStyleBackColor = True
        '
        'CheckPctFull
        '
        Me.CheckPctFull.AutoSize = True
        Me.CheckPctFull.Location = New System.Drawing.Point(53, 487)
        Me.CheckPctFull.Name = "CheckPctFull"
        Me.CheckPctFull.Size = New System.Drawing.Size(61, 17)
        Me.CheckPctFull.TabIndex = 70
        Me.CheckPctFull.Text = "Pct Full"
        Me.CheckPctFull.UseVisualStyleBackColor = True
        '
        'CheckLongComment
        '
        Me.CheckLongComment.AutoSize = True
        Me.CheckLongComment.Location = New System.Drawing.Point(222, 488)
        Me.CheckLongComment.Name = "CheckLongComment"
        Me.CheckLongComment.Size = New System.Drawing.Size(165, 17)
        Me.CheckLongComment.TabIndex = 71
        Me.CheckLongComment.Text = "Long Comment from Dispatch"
        Me.CheckLongComment.UseVisualStyleBackColor = True
        '
        'checkRouteSeq
        '
        Me.checkRouteSeq.AutoSize = True
        Me.checkRouteSeq.Location = New System.Drawing.Point(53, 510)
        Me.checkRouteSeq.Name = "checkRouteSeq"
        Me.checkRouteSeq.Size = New System.Drawing.Size(107, 17)
        Me.checkRouteSeq.TabIndex = 72
        Me.checkRouteSeq.Text = "Route Sequence"
        Me.checkRouteSeq.UseVisualStyleBackColor = True
        '
        'CheckNewCall
        '
        Me.CheckNewCall.AutoSize = True
        Me.CheckNewCall.Location = New System.Drawing.Point(222, 511)
        Me.CheckNewCall.Name = "CheckNewCall"
        Me.CheckNewCall.Size = New System.Drawing.Size(68, 17)
        Me.CheckNewCall.TabIndex = 73
        Me.CheckNewCall.Text = "New Call"
        Me.CheckNewCall.UseVisualStyleBackColor = True
        '
        'CheckCallUPR
        '
        Me.CheckCallUPR.AutoSize = True
        Me.CheckCallUPR.Location = New System.Drawing.Point(53, 533)
        Me.CheckCallUPR.Name = "CheckCallUPR"
        Me.CheckCallUPR.Size = New System.Drawing.Size(69, 17)
        Me.CheckCallUPR.TabIndex = 74
        Me.CheckCallUPR.Text = "Call UPR"
        Me.CheckCallUPR.UseVisualStyleBackColor = True
        '
        'checkLastDeliveryDate
        '
        Me.checkLastDeliveryDate.AutoSize = True
        Me.checkLastDeliveryDate.Location = New System.Drawing.Point(222, 533)
        Me.checkLastDeliveryDate.Name = "checkLastDeliveryDate"
        Me.checkLastDeliveryDate.Size = New System.Drawing.Size(113, 17)
        Me.checkLastDeliveryDate.TabIndex = 75
        Me.checkLastDeliveryDate.Text = "Last Delivery Date"
        Me.checkLastDeliveryDate.UseVisualStyleBackColor = True
        '
        'CheckPayType
        '
        Me.CheckPayType.AutoSize = True
        Me.CheckPayType.Location = New System.Drawing.Point(53, 556)
        Me.CheckPayType.Name = "CheckPayType"
        Me.CheckPayType.Size = New System.Drawing.Size(71, 17)
        Me.CheckPayType.TabIndex = 76
        Me.CheckPayType.Text = "Pay Type"
        Me.CheckPayType.UseVisualStyleBackColor = True
        '
        'Checktanksize
        '
        Me.Checktanksize.AutoSize = True
        Me.Checktanksize.Location = New System.Drawing.Point(222, 556)
        Me.Checktanksize.Name = "Checktanksize"
        Me.Checktanksize.Size = New System.Drawing.Size(74, 17)
        Me.Checktanksize.TabIndex = 77
        Me.Checktanksize.Text = "Tank Size"
        Me.Checktanksize.UseVisualStyleBackColor = True
        '
        'Checkfixeddays
        '
        Me.Checkfixeddays.AutoSize = True
        Me.Checkfixeddays.Location = New System.Drawing.Point(53, 579)
        Me.Checkfixeddays.Name = "Checkfixeddays"
        Me.Checkfixeddays.Size = New System.Drawing.Size(78, 17)
        Me.Checkfixeddays.TabIndex = 78
        Me.Checkfixeddays.Text = "Fixed Days"
        Me.Checkfixeddays.UseVisualStyleBackColor = True
        '
        'Checkkfactor
        '
        Me.Checkkfactor.AutoSize = True
        Me.Checkkfactor.Location = New System.Drawing.Point(222, 579)
        Me.Checkkfactor.Name = "Checkkfactor"
        Me.Checkkfactor.Size = New System.Drawing.Size(66, 17)
        Me.Checkkfactor.TabIndex = 79
        Me.Checkkfactor.Text = "K Factor"
        Me.Checkkfactor.UseVisualStyleBackColor = True
        '
        'Checktankgroup
        '
        Me.Checktankgroup.AutoSize = True
        Me.Checktankgroup.Location = New System.Drawing.Point(222, 602)
        Me.Checktankgroup.Name = "Checktankgroup"
        Me.Checktankgroup.Size = New System.Drawing.Size(83, 17)
        Me.Checktankgroup.TabIndex = 80
        Me.Checktankgroup.Text = "Tank Group"
        Me.Checktankgroup.UseVisualStyleBackColor = True
        '
        'CheckPO
        '
        Me.CheckPO.AutoSize = True
        Me.CheckPO.Location = New System.Drawing.Point(53, 602)
        Me.CheckPO.Name = "CheckPO"
        Me.CheckPO.Size = New System.Drawing.Size(81, 17)
        Me.CheckPO.TabIndex = 81
        Me.CheckPO.Text = "PO Number"
        Me.CheckPO.UseVisualStyleBackColor = True
        '
        'HideDriverDeliveries
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(406, 686)
        Me.Controls.Add(Me.CheckPO)
        Me.Controls.Add(Me.Checktankgroup)
        Me.Controls.Add(Me.Checkkfactor)
        Me.Controls.Add(Me.Checkfixeddays)
        Me.Controls.Add(Me.Checktanksize)
        Me.Controls.Add(Me.CheckPayType)
        Me.Controls.Add(Me.checkLastDeliveryDate)
        Me.Controls.Add(Me.CheckCallUPR)
        Me.Controls.Add(Me.CheckNewCall)
        Me.Controls.Add(Me.checkRouteSeq)
        Me.Controls.Add(Me.CheckLongComment)
        Me.Controls.Add(Me.CheckPctFull)
        Me.Controls.Add(Me.CheckItem)
        Me.Controls.Add(Me.CheckCallInTime)
        Me.Controls.Add(Me.CheckCallInDate)
        Me.Controls.Add(Me.CheckLeak)
        Me.Controls.Add(Me.CheckRunOut)
        Me.Controls.Add(Me.CheckOpenComment)
        Me.Controls.Add(Me.CheckContract)
        Me.Controls.Add(Me.CheckPriceLevel)
        Me.Controls.Add(Me.CheckTownship)
        Me.Controls.Add(Me.CheckDeliveryType)
        Me.Controls.Add(Me.CheckLong)
        Me.Controls.Add(Me.CheckLat)
        Me.Controls.Add(Me.CheckPriceType)
        Me.Controls.Add(Me.CheckBoxBillTo)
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
        Me.Controls.Add(Me.CheckBoxLPCBAL)
        Me.Controls.Add(Me.CheckBoxLPCOD)
        Me.Controls.Add(Me.CheckBoxLPST)
        Me.Controls.Add(Me.CheckBoxLPCITY)
        Me.Controls.Add(Me.CheckBoxFILL)
        Me.Controls.Add(Me.CheckBoxLPAD1)
        Me.Controls.Add(Me.CheckBoxLPTKDESC)
        Me.Controls.Add(Me.CheckBoxLPNAME)
        Me.Controls.Add(Me.CheckContact)
        Me.Name = "HideDriverDeliveries"
        Me.Text = "Hide Deliveries"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ButtonReset As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxLPCALL As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxLPSDATE As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxLPSTRUCK As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxLPSSEQ As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxLPSCHD As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxLPQTY As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxLPPFULL As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxLPCFDT As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxLPNXDD As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxLPCDATE As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxLPROUT As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxLPDRVR As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxLPCBAL As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxLPCOD As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxLPST As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxLPCITY As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxFILL As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxLPAD1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxLPTKDESC As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxLPNAME As System.Windows.Forms.CheckBox
    Friend WithEvents CheckContact As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxTankSeq As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxBillTo As System.Windows.Forms.CheckBox
    Friend WithEvents CheckPriceType As System.Windows.Forms.CheckBox
    Friend WithEvents CheckLat As System.Windows.Forms.CheckBox
    Friend WithEvents CheckLong As System.Windows.Forms.CheckBox
    Friend WithEvents CheckDeliveryType As System.Windows.Forms.CheckBox
    Friend WithEvents CheckTownship As System.Windows.Forms.CheckBox
    Friend WithEvents CheckPriceLevel As System.Windows.Forms.CheckBox
    Friend WithEvents CheckContract As System.Windows.Forms.CheckBox
    Friend WithEvents CheckOpenComment As System.Windows.Forms.CheckBox
    Friend WithEvents CheckLeak As System.Windows.Forms.CheckBox
    Friend WithEvents CheckRunOut As System.Windows.Forms.CheckBox
    Friend WithEvents CheckCallInDate As System.Windows.Forms.CheckBox
    Friend WithEvents CheckCallInTime As System.Windows.Forms.CheckBox
    Friend WithEvents CheckItem As System.Windows.Forms.CheckBox
    Friend WithEvents CheckPctFull As System.Windows.Forms.CheckBox
    Friend WithEvents CheckLongComment As System.Windows.Forms.CheckBox
    Friend WithEvents checkRouteSeq As System.Windows.Forms.CheckBox
    Friend WithEvents CheckNewCall As System.Windows.Forms.CheckBox
    Friend WithEvents CheckCallUPR As System.Windows.Forms.CheckBox
    Friend WithEvents checkLastDeliveryDate As System.Windows.Forms.CheckBox
    Friend WithEvents CheckPayType As System.Windows.Forms.CheckBox
    Friend WithEvents Checktanksize As System.Windows.Forms.CheckBox
    Friend WithEvents Checkfixeddays As System.Windows.Forms.CheckBox
    Friend WithEvents Checkkfactor As System.Windows.Forms.CheckBox
    Friend WithEvents Checktankgroup As System.Windows.Forms.CheckBox
    Friend WithEvents CheckPO As System.Windows.Forms.CheckBox
End Class
