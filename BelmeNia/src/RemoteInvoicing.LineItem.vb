' Turns the entry controls of the remote invoicing form into transaction rows, each handed to
' AddItem. AddLineItem takes one of three paths. A note line carries only a description. A
' delivery-document line carries a quantity but no price. A priced item line may draw down a
' prepaid or bank contract picked in LookupContract, and may add a deposit refund line and
' negative discount lines. When a contract covers only part of the quantity, the covered part is
' billed, the rest is written back to the quantity box, and a GoTo repeats the contract lookup.
' Form-level state such as addSurcharge, isPrepay, billthru and the money-down fields is read and
' changed along the way, and a pending fuel surcharge is added by refilling the controls and
' calling AddLineItem again.
Partial Public Class RemoteInvoicing
    Inherits System.Windows.Forms.Form


#Region "Transaction Data Triggers"


    ''' <summary>
    ''' Builds one or more transaction rows from the current controls by calling AddItem. The path
    ''' depends on the note and delivery check boxes and, for priced lines, on the
    ''' AllowPriceLevelChanges setting. The method can call itself once more to add a fuel surcharge
    ''' line. It also jumps back into its own contract section when a contract covers only part of
    ''' the quantity. Any exception ends up in the Catch at the bottom, and rows already passed to
    ''' AddItem before the failure are not undone here.
    ''' </summary>
    Private Sub AddLineItem()
        ' The many implicit conversions below turn Text and SelectedValue into Integer, Double and
        ' Date. Empty or non-numeric input throws InvalidCastException, which ends the whole
        ' method through the Catch.
        Try
            ' Note-line path: only the description carries content. Item, price, quantity, amount,
            ' tax, contract and coordinates are fixed at empty or zero. Transaction code, receipt
            ' type, term, location, driver, dates and the deposit flag still come from the form,
            ' so the note shares the invoice context of the lines around it.
            If CheckNoteLine.Checked Then
                'begin note line

                Dim Item As String = ""                             'ACCOUNT ITEM #
                Dim ItemDesc As String                              'ACCOUNT ITEM DESCRIPTION
                ' Upper-casing applies to the free text typed into the item combo. The other two
                ' paths look the description up through ItemDescription, so ForceUpperCase does
                ' not touch them here.
                If ForceUpperCase Then                              'IF FORCING UPPER CASE, PERFORM CONVERSION
                    ItemDesc = UCase(ComboItem.Text)
                Else
                    ItemDesc = ComboItem.Text
                End If
                Dim ContractType As String = ""
                Dim TaxCode As String = ""                          'ACCOUNT TAX CODE
                Dim taxauth As String = ""                          'TAX AUTHORITY
                Dim Quantity As Double = 0                          'ACCOUNT TOTAL QUANTITY
                Dim UPR As Double = 0                               'ACCOUNT UNIT $ PER UNIT
                Dim Amount As Double = 0                            'ACCOUNT TOTAL $
                Dim TaxAmount As Double = 0                         'ACCOUNT TOTAL $ TAX
                Dim ContractNum As Integer = 0                      'ACCOUNT CONTRACT NUMBER
                Dim Tran_cd As String                               'ACCOUNT TRANSACTION CODE
                ' Once the form-level isPrepay flag is set, which the PP contract branch further
                ' down does, note lines get code 9 instead of the selected code. Tran_cd is a
                ' String, so the number is stored as the text 9.
                If isPrepay Then
                    Tran_cd = 9
                Else
                    Tran_cd = ComboTranCode.SelectedValue
                End If
                Dim iReceiptType As String = ComboTranType.SelectedValue    'ACCOUNT RECEIPT TYPE
                Dim PayType As String = ""                                  'ACCOUNT PAY TYPE
                ' SelectedValue is an Object, and converting Nothing to Integer gives 0, so an
                ' empty term selection becomes term 0. Non-numeric text in TextLocation or
                ' TextDriver, by contrast, throws.
                Dim iTerm As Integer = ComboTerm.SelectedValue         'ACCOUNT TERMS
                Dim iLocation As Integer = TextLocation.Text           'ACCOUNT LOCATION
                Dim TankNum As Integer = 0                                  'ACCOUNT TANK #
                Dim iDriver As Integer = TextDriver.Text               'ACCOUNT DRIVER #
                Dim PpAmount As Integer = 0                                 'ACCOUNT ACRES
                Dim EnergyGallons As Double = 0                             'ACCOUNT ENERGY GALLONS
                ' Converting through ToShortDateString and back to Date drops the time of day. For
                ' example, a picker value of 3:45 PM is stored as midnight of the same day. Both
                ' conversions use the current culture.
                Dim InvDate As Date = DateTimeInv.Value.ToShortDateString   'ACCOUNT INVOICE DATE
                Dim DueDate As Date = DateTimeDue.Value.ToShortDateString   'ACCOUNT DUE DATE
                Dim iDiscDays As Integer = 0                                'DISCOUNT DAYS
                Dim Deposit As Boolean = CheckDeposit.Checked               'ACCOUNT DEPOSIT $
                Dim intLong As Double = 0                                   'LONG COORD
                Dim intLat As Double = 0                                    'LAT COORD
                Dim GlAccount As String = ""                                'GLNUMBER
                Dim ExemptCodes As String = ""                              'EXEMPT CODES
                Dim taxontax As String = ""                                 'TAX ON TAX DESC
                Dim taxontaxamount As Double = 0                       'TAX ON TAX AMOUNT

                'add data to transactions table
                AddItem(Item, ItemDesc, Quantity, UPR, Amount, ContractNum, ContractType, TaxCode, taxauth, TaxAmount, _
                        Tran_cd, iReceiptType, PayType, InvDate, DueDate, iTerm, iLocation, TankNum, iDriver, PpAmount, _
                        iDiscDays, Deposit, intLong, intLat, EnergyGallons, GlAccount, ExemptCodes, taxontax, taxontaxamount)
                ' Returning here skips InvHeaderEnabled and ResetItem at the end of the method.
                ' The header is left as it was and the note text stays in the entry controls.
                Exit Sub

                'end note line
            ElseIf CheckDeliveryDocument.Checked Then
                'Delivery Document
                CheckDeliveryDocument.Enabled = False                       'Disable for current delivery

                Dim Item As String = Nothing                     'ACCOUNT ITEM #
                Dim ItemDesc As String = Nothing                             'ACCOUNT ITEM DESCRIPTION
                Dim ContractType As String = ""                             'ACCOUNT CONTRACT TYPE
                Dim TaxCode As String = ""                                  'ACCOUNT TAX CODE
                Dim taxauth As String = ""                                  'TAX AUTHORITY
                Dim Quantity As Double          'ACCOUNT TOTAL QUANTITY
                Dim UPR As Double = 0                               'ACCOUNT UNIT $ PER UNIT
                Dim Amount As Double = 0                            'ACCOUNT TOTAL $
                Dim TaxAmount As Double = 0                         'ACCOUNT TOTAL $ TAX
                Dim ContractNum As Integer = 0                      'ACCOUNT CONTRACT NUMBER
                Dim Tran_cd As String                               'ACCOUNT TRANSACTION CODE
                Dim iReceiptType As String                          'ACCOUNT RECEIPT TYPE
                Dim PayType As String = ""                                  'ACCOUNT PAY TYPE
                Dim iTerm As Integer                                'ACCOUNT TERMS
                Dim iLocation As Integer                            'ACCOUNT LOCATION
                Dim TankNum As Integer                              'ACCOUNT TANK #
                Dim iDriver As Integer                              'ACCOUNT DRIVER #
                Dim PpAmount As Integer                             'ACCOUNT % FULL
                Dim EnergyGallons As Double = 0                             'ACCOUNT ENERGY GALLONS
                Dim InvDate As Date                                 'ACCOUNT INVOICE DATE
                Dim DueDate As Date                                 'ACCOUNT DUE DATE
                Dim iDiscDays As Integer                            'DISCOUNT DAYS
                Dim Deposit As Boolean                              'ACCOUNT DEPOSIT $
                Dim intLong As Double = 0                                   'LONG COORD
                Dim intLat As Double = 0                                    'LAT COORD
                Dim GlAccount As String = ""                                'GLNUMBER
                Dim ExemptCodes As String = ""                              'EXEMPT CODES
                Dim taxontax As String = ""                                 'TAX ON TAX DESC
                Dim taxontaxamount As Double = 0                       'TAX ON TAX AMOUNT

                'convert inputs to match table fields 
                Item = ComboItem.SelectedValue                          'GET CODE
                ItemDesc = ItemDescription(Item, ItemDescriptionType.InternalOnly)                     'ACCOUNT ITEM DESCRIPTION

                ' Only the quantity is taken. UPR, Amount and TaxAmount stay 0, so this line is
                ' always recorded unpriced and untaxed, whatever the state of CheckNoTax.
                Quantity = TextQTY.Text                                     'GET QTY
                Tran_cd = ComboTranCode.SelectedValue                       'GET CODE
                iReceiptType = ComboTranType.SelectedValue                  'GET CODE
                iTerm = ComboTerm.SelectedValue                             'GET CODE
                iLocation = TextLocation.Text                               'GET LOCATION
                ' With the tank override checked, tank, driver and percent full are all 0, and
                ' TextDriver is not read. Otherwise all three come from the controls and must hold
                ' numbers.
                If CheckOverrideTank.Checked Then
                    TankNum = 0
                    iDriver = 0
                    PpAmount = 0
                Else
                    TankNum = ComboTank.SelectedValue                       'GET TANK I.D.
                    iDriver = TextDriver.Text
                    PpAmount = TextPercentFull.Text
                End If
                InvDate = DateTimeInv.Value.ToShortDateString               'GET INVOICE DATE
                DueDate = DateTimeDue.Value.ToShortDateString               'GET DUE DATE
                Deposit = CheckDeposit.Checked
                ' The priced path calls ExemptionCodes, but this line always goes out with no
                ' exemption codes.
                ExemptCodes = ""                                            'GET EXEMPT CODES

                'defaults

                addSurcharge = False                                        'NO MORE SURCHARGES, THIS IS THE DELIVERY CHARGE

                'add data to transactions table
                AddItem(Item, ItemDesc, Quantity, UPR, Amount, ContractNum, ContractType, TaxCode, taxauth, TaxAmount, _
                        Tran_cd, iReceiptType, PayType, InvDate, DueDate, iTerm, iLocation, TankNum, iDriver, PpAmount, _
                        iDiscDays, Deposit, intLong, intLat, EnergyGallons, GlAccount, ExemptCodes, taxontax, taxontaxamount)
                ' As with note lines, returning here skips the header lock and the reset of the
                ' item controls.
                Exit Sub

                'end delivery document
            ElseIf CheckNoteLine.Checked = False And CheckDeliveryDocument.Checked = False Then
                'begin add line item

                If My.Settings.AllowPriceLevelChanges Then
                    ' Zero-price confirmation. Which ComboUPR property is tested depends on three
                    ' things: whether price levels exist, whether they are overridden, and whether
                    ' the combo has a bound value. Answering No leaves without adding anything.
                    ' Comparing Text with 0 converts the text to a number first, so empty text
                    ' throws.
                    If hasPriceLevels = True Then
                        If PriceLevelOverride = False Then
                            If ComboUPR.SelectedValue <> Nothing Then
                                If ComboUPR.SelectedValue = 0 And My.Settings.EnergyPromptZeroPrice = True Then
                                    If MessageBox.Show("You are attempting to add an item without a unit price." & vbCrLf & "Are you sure you want to do this?", My.Application.Info.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                                        Exit Sub
                                    End If
                                End If
                            Else
                                If ComboUPR.Text = 0 And My.Settings.EnergyPromptZeroPrice = True Then
                                    If MessageBox.Show("You are attempting to add an item without a unit price." & vbCrLf & "Are you sure you want to do this?", My.Application.Info.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                                        Exit Sub
                                    End If
                                End If
                            End If
                        Else
                            If ComboUPR.Text = 0 And My.Settings.EnergyPromptZeroPrice = True Then
                                If MessageBox.Show("You are attempting to add an item without a unit price." & vbCrLf & "Are you sure you want to do this?", My.Application.Info.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                                    Exit Sub
                                End If
                            End If
                        End If
                    Else
                        If ComboUPR.Text = 0 And My.Settings.EnergyPromptZeroPrice = True Then
                            If MessageBox.Show("You are attempting to add an item without a unit price." & vbCrLf & "Are you sure you want to do this?", My.Application.Info.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                                Exit Sub
                            End If
                        End If
                    End If

                    ' A SelectedIndex of -1 means the typed text matched no list entry. The error
                    ' provider marks the combo, InvalidInput is called, and nothing is added. A
                    ' valid selection clears any earlier error mark.
                    If ComboItem.SelectedIndex < 0 Then
                        ErrPro.SetError(ComboItem, "A valid item is required.")
                        InvalidInput()
                        Exit Sub
                    Else
                        ErrPro.SetError(ComboItem, Nothing)
                    End If

                    ' LOOK IN ITEM MASTER FOR CROSS REFERENCE TO QBDATE
                    Dim dataItem As data.item_masterRow
                    ' Rows.Find searches item_master by its primary key and returns Nothing when
                    ' no row has the combo's value as its code.
                    dataItem = Data.item_master.Rows.Find(ComboItem.SelectedValue)
                    If dataItem Is Nothing Then
                        MessageBox.Show("Invalid item; please try again.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                        Exit Sub
                    End If

                    Dim Item As String = Nothing                        'ACCOUNT ITEM #
                    Dim ItemDesc As String = Nothing                             'ACCOUNT ITEM DESCRIPTION
                    Dim ContractType As String = ""                     'ACCOUNT CONTRACT TYPE
                    Dim TaxCode As String = ""                          'ACCOUNT TAX CODE
                    Dim ItemTaxCode As String = ""                      'ITEM LINE TAX CODE, KEPT FOR THE SURCHARGE
                    Dim taxauth As String = ""                          'TAX AUTHORITY
                    Dim Quantity As Double                              'ACCOUNT TOTAL QUANTITY
                    Dim UPR As Double = 0                               'ACCOUNT UNIT $ PER UNIT
                    Dim Amount As Double = 0                            'ACCOUNT TOTAL $
                    Dim TaxAmount As Double = 0                         'ACCOUNT TOTAL $ TAX
                    Dim ContractNum As Integer = 0                      'ACCOUNT CONTRACT NUMBER
                    Dim Tran_cd As String                               'ACCOUNT TRANSACTION CODE
                    Dim iReceiptType As String                          'ACCOUNT RECEIPT TYPE
                    Dim PayType As String = ""                          'ACCOUNT PAY TYPE
                    Dim iTerm As Integer                                'ACCOUNT TERMS
                    Dim iLocation As Integer                            'ACCOUNT LOCATION
                    Dim TankNum As Integer                              'ACCOUNT TANK #
                    Dim iDriver As Integer                              'ACCOUNT DRIVER #
                    Dim PpAmount As Integer                             'ACCOUNT % FULL
                    Dim EnergyGallons As Double = 0                     'ACCOUNT ENERGY GALLONS
                    Dim InvDate As Date                                 'ACCOUNT INVOICE DATE
                    Dim DueDate As Date                                 'ACCOUNT DUE DATE
                    Dim iDiscDays As Integer                            'DISCOUNT DAYS
                    Dim Deposit As Boolean                              'ACCOUNT DEPOSIT $
                    Dim intLong As Double = 0                           'LONG COORD
                    Dim intLat As Double = 0                            'LAT COORD
                    Dim GlAccount As String = ""                        'GLNUMBER
                    Dim ExemptCodes As String = ""                      'EXEMPT CODES
                    Dim taxontax As String = ""                         'TAX ON TAX DESC
                    Dim taxontaxamount As Double = 0                    'TAX ON TAX AMOUNT
                    ' After the lookup dialog, tankRow holds the chosen contract row. Its
                    ' cm_balance and cm_amtbalance are written back after billing, so the next
                    ' pass and later lines see the reduced balance in the loaded table.
                    Dim tankRow As data.contract_masterRow = Nothing    'SELECTED CONTRACT
                    ' dispDep and dispdepupr are set only in the BK contract branch. They are
                    ' cleared right after the refund line is added, so a deposit refund line only
                    ' ever follows a contract-billed line.
                    Dim dispDep As Boolean = False                      'ADD DEPOSIT REFUND LINE
                    Dim dispdepupr As Double = 0                        'DEPOSIT REFUND UNIT PRICE

                    'convert inputs to match table fields 
                    Quantity = TextQTY.Text                             'GET QTY
                    Item = ComboItem.SelectedValue                      'GET CODE
                    ItemDesc = ItemDescription(Item, ItemDescriptionType.InternalOnly)                 'ACCOUNT ITEM DESCRIPTION
                    iTerm = ComboTerm.SelectedValue                     'GET CODE
                    iLocation = TextLocation.Text                       'GET LOCATION
                    ' Energy gallons equal the quantity only for items whose im_energy flag is 1;
                    ' a null flag or any other value gives 0. Example: 150 units of an item with
                    ' im_energy 1 records 150 energy gallons.
                    If dataItem.Isim_energyNull = False Then
                        If dataItem.im_energy = 1 Then
                            EnergyGallons = Quantity
                        Else
                            EnergyGallons = 0
                        End If
                    Else
                        EnergyGallons = 0
                    End If
                    ' An enabled tank combo marks a tank delivery. Tank number, driver, percent
                    ' full and the form-level coordinates go on the line, and the form-level
                    ' billthru is updated. Otherwise only the driver is read, and tank, percent
                    ' full and coordinates are 0.
                    If ComboTank.Enabled Then
                        TankNum = ComboTank.SelectedValue               'GET TANK #
                        iDriver = TextDriver.Text                       'GET DRIVER NBR
                        PpAmount = TextPercentFull.Text                 'GET % FULL
                        intLong = iLat
                        intLat = iLong
                        ' Without bill-to-on-the-fly, billthru takes the tank master's default for
                        ' this account and tank, but only when the query returns a non-null,
                        ' nonzero value. In that case billthru otherwise keeps whatever value it
                        ' already held. With bill-to-on-the-fly, the bill-to combo's value is
                        ' used, and Nothing converts to 0.
                        If Not My.Settings.EnergyAllowBillToOnFly Then
                            'Case 1: Standard Energy;     Use "Default" BillThru from Tank Master
                            Dim tBillThru As Long? = Tank_masterTableAdapter.BillThru(ComboAccount.SelectedValue, TankNum)
                            If tBillThru IsNot Nothing AndAlso tBillThru <> 0 Then
                                billthru = tBillThru.Value
                            End If
                        Else
                            'Case 2: Allow Bill to on Fly;   Use ComboBillTo Selection
                            billthru = CLng(ComboBillTo.SelectedValue)
                        End If
                    Else
                        TankNum = 0
                        iDriver = TextDriver.Text
                        PpAmount = 0
                        intLong = 0
                        intLat = 0
                    End If
                    InvDate = DateTimeInv.Value.ToShortDateString              'GET INVOICE DATE
                    DueDate = DateTimeDue.Value.ToShortDateString               'GET DUE DATE
                    Deposit = CheckDeposit.Checked                              'GET DEPOSIT CHECKBOX VALUE
                    ' Exemption codes are gathered once, before the contract loop. The same string
                    ' then goes to every oldTax call and AddItem below, including deposit and
                    ' discount lines.
                    ExemptCodes = ExemptionCodes()                              'GET EXEMPT CODES

' Target of the GoTo after a contract's balance is used up. The Dim initializers below run again
' on each pass, so contractfound and PriceChanged restart as False. Receipt type, transaction code
' and pay type are also re-read from the controls.
ContractCheck:
                    Dim contractfound As Boolean = False                        'CLEAR CONTRACT CHECK VALUE
                    Dim PriceChanged As Boolean = False                         'CLEAR PRICE OVERRIDE VALUE
                    ' Re-reading the combo each pass throws away a receipt type set locally on an
                    ' earlier pass. The PP branch also writes R into ComboTranType, so a later
                    ' pass still starts from R.
                    iReceiptType = ComboTranType.SelectedValue                  'SET RECEIPT TYPE FROM COMBOBOX
                    Tran_cd = ComboTranCode.SelectedValue

                    'defaults
                    PayType = ""

                    ' Tran_cd holds text, so this comparison converts it to a number. Code 3 also
                    ' makes the regular-price section below take its amount from TextAMT.
                    If Tran_cd = 3 Then addSurcharge = False                    'NO MORE SURCHARGES ON REBATES

                    ' PayType stays empty unless the pay-type combo is enabled.
                    If ComboPayType.Enabled Then PayType = ComboPayType.SelectedValue
                    If IsDBNull(PayType) = True Then PayType = ""

                    'get discount

                    If CheckNoDiscounts.Checked = True Or isConsumptive Then
                        iDiscDays = 0                                                   'DON'T APPLY PREPAY DISCOUNT
                    Else
                        If ComboDiscounts.Text <> Nothing Then
                            iDiscDays = ComboDiscounts.Text
                        End If
                    End If

                    ' Consumptive items skip the contract lookup and fall through to the
                    ' regular-price line at FormatLine.
                    If Not isConsumptive Then
                        If Data.contract_master.Rows.Count > 0 Then
                            For Each row_contract As data.contract_masterRow In Data.contract_master
                                ' contractfound becomes True when any loaded contract for this
                                ' item still has either a quantity balance or a money balance.
                                ' Example: a row for the selected item with cm_balance 0 and
                                ' cm_amtbalance 25 counts; a row with both at 0 does not.
                                If row_contract.cm_item = ComboItem.SelectedValue And (row_contract.cm_balance <> 0 Or row_contract.cm_amtbalance <> 0) Then
                                    contractfound = True
                                End If
                            Next

                            ' With EnforceContractItem off, any loaded contract row opens the
                            ' lookup, whatever its item, so the dialog can offer contracts for
                            ' other items.
                            If Data.contract_master.Rows.Count <> 0 And My.Settings.EnforceContractItem = False Then
                                contractfound = True
                            End If

                            ' The Using block disposes the lookup dialog however control leaves
                            ' it. That includes each of the GoTo jumps out of the block.
                            If contractfound = True Then
                                'LOOKUP CONTRACT
                                Using ContractForm As New LookupContract

                                With ContractForm
                                    ' tankContract is a form-level value passed to the dialog
                                    ' unchanged.
                                    .TankContract = tankContract
                                    Dim billToContracts As Boolean = False
                                    ' This Select decides whose contracts the dialog shows, and in
                                    ' some cases reloads contract_master for that account with
                                    ' Fill_Account. The account chosen here must match the one
                                    ' used in the key of the Find after the dialog closes.
                                    Select Case My.Settings.EnergyEnableBillThru
                                        Case False
                                            If My.Settings.EnergyAllowBillToOnFly Then
                                                ' With bill-to-on-the-fly on and a bill-to that
                                                ' differs from the delivery account, the dialog and
                                                ' the loaded contracts switch to the bill-to
                                                ' account. Otherwise the contracts already loaded
                                                ' and the delivery account are used.
                                                If ComboAccount.SelectedValue <> ComboBillTo.SelectedValue Then
                                                    .AcctNumber = ComboBillTo.SelectedValue
                                                    .AcctName = ComboBillTo.Text
                                                    Contract_masterTableAdapter.Fill_Account(Data.contract_master, ComboBillTo.SelectedValue)
                                                Else
                                                    .AcctNumber = ComboAccount.SelectedValue
                                                    .AcctName = ComboAccount.Text
                                                End If
                                            Else
                                                .AcctNumber = ComboAccount.SelectedValue
                                                .AcctName = ComboAccount.Text
                                            End If

                                        Case True

                                            Dim hasBillThru As Boolean = False

                                            ' Scans the company rows in dtCI for one whose
                                            ' ci_billthru equals the selected bill-to. The first
                                            ' match is enough to stop the scan.
                                            For Each row_company_info As data.company_infoRow In dtCI
                                                If ComboBillTo.SelectedValue = row_company_info.ci_billthru Then 'bill to
                                                    hasBillThru = True
                                                    Exit For
                                                End If
                                            Next

                                            ' When the bill-to matches a bill-thru company,
                                            ' contracts are reloaded for the delivery account. The
                                            ' binding source is then sorted by item, then by
                                            ' creation date.
                                            If hasBillThru Then 'has bill to; use account
                                                .AcctNumber = ComboAccount.SelectedValue
                                                .AcctName = ComboAccount.Text
                                                Contract_masterTableAdapter.Fill_Account(Data.contract_master, ComboAccount.SelectedValue)

                                                Contract_masterBindingSource.Sort = "cm_item, cm_created"

                                            Else 'no bill to; assign as per settings
                                                If My.Settings.EnergyAllowBillToOnFly Then
                                                    If ComboAccount.SelectedValue <> ComboBillTo.SelectedValue Then
                                                        .AcctNumber = ComboBillTo.SelectedValue
                                                        .AcctName = ComboBillTo.Text
                                                        Contract_masterTableAdapter.Fill_Account(Data.contract_master, ComboBillTo.SelectedValue)
                                                        ' billToContracts records that contract_master now
                                                        ' holds the bill-to account's contracts. The Find
                                                        ' after the dialog then keys on the bill-to account
                                                        ' even though bill-thru is enabled.
                                                        billToContracts = True

                                                        Contract_masterBindingSource.Sort = "cm_item, cm_created"
                                                    Else
                                                        .AcctNumber = ComboAccount.SelectedValue
                                                        .AcctName = ComboAccount.Text
                                                    End If
                                                Else
                                                    .AcctNumber = ComboAccount.SelectedValue
                                                    .AcctName = ComboAccount.Text
                                                End If
                                            End If
                                    End Select
                                    ' Dialog inputs are the starting item, invoice date, requested
                                    ' quantity, loaded contract table and deposit-refund state.
                                    ' Prepays are always shown here.
                                    .ItemNumber = ComboItem.SelectedValue               'INTITIAL ITEM NUMBER
                                    .InvoiceDate = DateTimeInv.Value
                                    .Quantity = Quantity
                                    .ShowPrepays = True
                                    .Contracts = Data.contract_master
                                    .DepositRefund = CheckDeposit.Checked
                                    ' Modal: execution waits here until the dialog closes.
                                    .ShowDialog()

                                    ' OK means a contract was chosen. Any other result treats the
                                    ' line as having no contract: it clears the deposit flag and
                                    ' bills at regular price at FormatLine.
                                    If .DialogResult = Windows.Forms.DialogResult.OK Then
                                        Deposit = .DepositRefund
                                        ' For a money-down contract, the chosen item, term code,
                                        ' price and deposit price are copied into form-level
                                        ' fields. Me.iTerm is the form's field, not the local
                                        ' iTerm used for this line, so the line's own term stays
                                        ' the ComboTerm value.
                                        bMoneyDown = .MoneyDownContract
                                        If bMoneyDown = True Then
                                            sItem = .ItemNumber
                                            Me.iTerm = .TermCode
                                            dUPR = .Price
                                            depUPR = .DepPrice
                                            depUPR2 = .DepPrice

                                        End If
                                        ' When item replacement is allowed, the line switches to
                                        ' the contract's item and the item combo is updated to
                                        ' match. When it is not, the typed item stays, and
                                        ' PriceChanged becomes True if the contract's item
                                        ' differs. That sends the line to the entered price and to
                                        ' the amount-based split and balance arithmetic.
                                        If My.Settings.EnergyNoItemReplace = False Then
                                            Item = .ItemNumber
                                            ItemDesc = ItemDescription(Item, ItemDescriptionType.InternalOnly)
                                            ComboItem.SelectedValue = Item
                                        Else
                                            PriceChanged = Item <> .ItemNumber
                                        End If

                                        ' The key must use the same account whose contracts
                                        ' Fill_Account loaded above. With bill-thru enabled, the
                                        ' delivery account is used unless the bill-to contracts
                                        ' were loaded.
                                        If (ComboAccount.SelectedValue <> ComboBillTo.SelectedValue And ComboBillTo.SelectedValue <> Nothing And Not My.Settings.EnergyEnableBillThru) Or billToContracts Then
                                            ' The contract table's key is account number plus
                                            ' contract number, so the account here must be the one
                                            ' whose contracts were loaded. Find returns Nothing
                                            ' when the pair is not in the table.
                                            tankRow = Data.contract_master.Rows.Find(New Object() {ComboBillTo.SelectedValue, .ContractNumber})
                                        Else
                                            tankRow = Data.contract_master.Rows.Find(New Object() {ComboAccount.SelectedValue, .ContractNumber})
                                        End If

                                        ' The contract type drives what follows. PP forces a
                                        ' prepay receipt, BK can add a deposit refund line and
                                        ' bank discount lines, and any other type only affects
                                        ' pricing.
                                        ContractType = tankRow.cm_type
                                        ContractNum = .ContractNumber
                                        ' Keeps the dialog's cap flag for the price comparison
                                        ' further down.
                                        Dim capcontract As Boolean = .CapContract

                                        ' Prepay contract. This sets the form-level isPrepay,
                                        ' which stays set after this line and also makes later
                                        ' note lines use code 9. For this line it applies code 9,
                                        ' receipt type R and an empty pay type. Discount days
                                        ' survive only if AllowPPDisc is on.
                                        If ContractType = "PP" Then
                                            isPrepay = True                                 'SET GLOBAL PREPAY FLAG TO FORCE RECEIPT
                                            Tran_cd = 9
                                            PayType = ""                                    'DISABLE PAYTYPE FOR PREPAY DELIVERY
                                            iReceiptType = "R"
                                            ComboTranType.SelectedValue = "R"               'FORCE RECEIPT TRAN TYPE FOR PREPAY
                                            If My.Settings.AllowPPDisc = False Then
                                                iDiscDays = 0                               'DON'T APPLY PREPAY DISCOUNT
                                            End If
                                        Else
                                            ' Bank contract. The transaction code stays the user's
                                            ' choice, and discount days survive only if
                                            ' AllowBKDisc is on. When the InterfaceType setting
                                            ' equals the literal tested here and a deposit item is
                                            ' configured, a deposit refund line is queued at the
                                            ' contract's cm_deposit price.
                                            If ContractType = "BK" Then                      'CHECK IF CONTRACT IS A BANK CONTRACT
                                                Tran_cd = ComboTranCode.SelectedValue            'GET TRANSACTION CODE AT DELIVERY TIME, BUT ASSUME USER INPUT TYPE CODE
                                                If My.Settings.AllowBKDisc = False Then     'CHECK CONTROL SET UP FOR MONEY DOWN DISCOUNTS
                                                    iDiscDays = 0                               'DON'T APPLY BANK DISCOUNT
                                                End If
                                                'CHECK FOR DEPOSIT ITEM AND CREATE DEPOSIT LINES
                                                If My.Settings.InterfaceType = "Agris 9" And My.Settings.DepositItem <> Nothing Then 'IF DEPOSIT ITEM ASSIGNED IN CONTROLS & AGRIS 9
                                                    dispDep = True
                                                    dispdepupr = tankRow.cm_deposit

                                                End If
                                            End If
                                        End If

                                        ' With that same interface setting and a cap contract, an
                                        ' entered price below the contract price wins. The If
                                        ' operator uses the combo's bound value, or its text when
                                        ' the value is Nothing. Example: contract 2.10 and entered
                                        ' 1.95 gives 1.95.
                                        If My.Settings.InterfaceType = "Agris 9" And .CapContract = True And If(ComboUPR.SelectedValue Is Nothing, ComboUPR.Text, ComboUPR.SelectedValue) < tankRow.cm_upr Then
                                            UPR = If(ComboUPR.SelectedValue Is Nothing, ComboUPR.Text, ComboUPR.SelectedValue)
                                        Else
                                            ' Otherwise a changed price uses the entered price,
                                            ' unless the contract is money-down. In the remaining
                                            ' cases the contract price applies. It is then capped
                                            ' by the entered price for BK contracts when
                                            ' EnergyCapContracts is on, and again for cap
                                            ' contracts.
                                            If PriceChanged = True And bMoneyDown = False Then
                                                If ComboUPR.SelectedValue = Nothing Then
                                                    UPR = ComboUPR.Text
                                                Else
                                                    UPR = ComboUPR.SelectedValue
                                                End If
                                            Else
                                                UPR = tankRow.cm_upr
                                                ' The cap keeps the lower of the two prices.
                                                ' Example: contract 2.10 with 1.95 entered gives
                                                ' 1.95; with 2.30 entered it stays 2.10.
                                                If ContractType = "BK" And My.Settings.EnergyCapContracts = True Then
                                                    If tankRow.cm_upr > ComboUPR.SelectedValue Then
                                                        UPR = ComboUPR.SelectedValue
                                                    Else
                                                        UPR = tankRow.cm_upr
                                                    End If
                                                End If
                                                If capcontract = True And tankRow.cm_upr > ComboUPR.SelectedValue Then
                                                    UPR = ComboUPR.SelectedValue
                                                End If
                                            End If
                                            ' A zero price falls back to the entered price and
                                            ' sets PriceChanged. The split and balance arithmetic
                                            ' below then work from amounts rather than quantities.
                                            If UPR = 0 Then
                                                If hasPriceLevels = True Then
                                                    UPR = ComboUPR.SelectedValue
                                                Else
                                                    UPR = ComboUPR.Text
                                                End If
                                                PriceChanged = True
                                            End If

                                        End If

                                        ' With TaxOpenPriced off, a zero price ticks CheckNoTax on
                                        ' the form itself, so every tax decision below, discount
                                        ' lines included, sees it.
                                        If My.Settings.TaxOpenPriced = False Then
                                            If UPR = 0 Then
                                                CheckNoTax.Checked = True
                                            End If
                                        End If

                                        'END OVERRIDE
                                        Amount = Quantity * UPR

                                        ' The line exceeds what the dialog reports as available on
                                        ' the contract, either in quantity or in money. Only the
                                        ' covered part is billed now. With a changed price the
                                        ' line takes the dialog's amount and the quantity that
                                        ' amount buys; otherwise it takes the contract's remaining
                                        ' quantity. Example: 500 requested with 300 left at 2.10
                                        ' gives a line of 300 for 630.
                                        If Quantity > .Quantity Or Amount > .Amount Then
                                            If PriceChanged Then
                                                Amount = .Amount
                                                Quantity = .Amount / UPR
                                            Else
                                                Amount = tankRow.cm_balance * UPR
                                                Quantity = tankRow.cm_balance
                                            End If

                                            ' Tax comes from oldTax for the selected code,
                                            ' quantity, amount and exemption codes. With No Tax
                                            ' checked, all four tax fields are blank or zero
                                            ' instead.
                                            If CheckNoTax.Checked Then
                                                TaxCode = ""
                                                taxontax = ""
                                                TaxAmount = 0
                                                taxontaxamount = 0
                                            Else
                                                TaxCode = ComboTaxCode.SelectedValue
                                                Dim otax As New oldTax(TaxCode, Quantity, Amount, ExemptCodes, False, 0, 0, Nothing)
                                                TaxAmount = otax.TaxAmount
                                                taxontax = otax.TaxOnTaxItem
                                                taxontaxamount = otax.TaxOnTaxAmount
                                            End If

                                            'BILL EXCESS, NO OVERRIDE
                                            AddItem(Item, ItemDesc, Quantity, UPR, Amount, ContractNum, ContractType, TaxCode, taxauth, TaxAmount, _
                                                    Tran_cd, iReceiptType, PayType, InvDate, DueDate, iTerm, iLocation, TankNum, iDriver, PpAmount, _
                                                    iDiscDays, Deposit, intLong, intLat, EnergyGallons, GlAccount, ExemptCodes, taxontax, taxontaxamount)

                                            ' Refund line for the same quantity, negated, priced
                                            ' at the contract deposit, with the amount rounded to
                                            ' two places by FormatNumber. Example: 300 units at a
                                            ' deposit of 0.05 gives -300 and -15.00. Clearing
                                            ' dispDep limits this to one refund per pass.
                                            If dispDep = True Then
                                                AddItem(My.Settings.DepositItem, "Deposit Refund", Quantity * -1, dispdepupr, FormatNumber((Quantity * -1) * dispdepupr, 2), 0, "", _
                                                "", "", 0, Tran_cd, iReceiptType, PayType, InvDate, DueDate, iTerm, iLocation, 0, 0, 0, iDiscDays, Deposit, 0, 0, EnergyGallons, "", ExemptCodes, "", 0)
                                                dispDep = False
                                            End If

                                            ' For bank contracts with AllowBKDisc on, each checked
                                            ' DiscountList row adds negative lines. A rate row
                                            ' gives quantity times rate; a percent row gives that
                                            ' percent of Amount. Both are rounded to two places.
                                            ' Example: a rate of 0.05 on 300 gives -15.00, and 2
                                            ' percent of 630 gives -12.60.
                                            If ContractType = "BK" And My.Settings.AllowBKDisc = True Then
                                                For Each row As DataGridViewRow In DiscountList.Rows
                                                    If row.Cells("dl_checked").Value = True Then
                                                        GlAccount = ""
                                                        ' With DiscountXover on, discount lines carry the GL
                                                        ' number of the billed item. Otherwise GlAccount is
                                                        ' empty.
                                                        If My.Settings.DiscountXover = True Then
                                                            GlAccount = GLNumber(Item)
                                                        End If
                                                        If CheckNoTax.Checked Then
                                                            TaxCode = ""
                                                            taxontax = ""
                                                            TaxAmount = 0
                                                            taxontaxamount = 0
                                                        Else
                                                            TaxCode = ComboTaxCode.SelectedValue
                                                            ' When a row has both a rate and a percent, the
                                                            ' percent tax is computed just before its own line
                                                            ' below.
                                                            If row.Cells("dl_rate").Value <> 0 Then
                                                                Dim otax As New oldTax(TaxCode, 0, Quantity * row.Cells("dl_rate").Value * -1, ExemptCodes, False, 0, 0, Nothing)
                                                                TaxAmount = otax.TaxAmount
                                                                taxontax = otax.TaxOnTaxItem
                                                                taxontaxamount = otax.TaxOnTaxAmount
                                                            End If
                                                            If row.Cells("dl_percent").Value <> 0 And row.Cells("dl_rate").Value = 0 Then
                                                                Dim otax As New oldTax(TaxCode, 0, Amount * (row.Cells("dl_percent").Value / 100) * -1, ExemptCodes, False, 0, 0, Nothing)
                                                                TaxAmount = otax.TaxAmount
                                                                taxontax = otax.TaxOnTaxItem
                                                                taxontaxamount = otax.TaxOnTaxAmount
                                                            End If
                                                        End If

                                                        ' With DiscountsInvokingItemTax on, the discount
                                                        ' lines carry the tax just computed. Otherwise the
                                                        ' tax fields are blanked and the lines go out
                                                        ' untaxed.
                                                        If My.Settings.DiscountsInvokingItemTax Then
                                                            If row.Cells("dl_rate").Value <> 0 Then
                                                                AddItem(row.Cells("dl_item").Value, row.Cells("dl_desc").Value, 0, 0, _
                                                                FormatNumber(Quantity * row.Cells("dl_rate").Value * -1, 2), _
                                                                0, "", TaxCode, taxauth, TaxAmount, Tran_cd, iReceiptType, PayType, InvDate, DueDate, iTerm, iLocation, 0, iDriver, 0, 0, False, _
                                                                0, 0, 0, GlAccount, ExemptCodes, taxontax, taxontaxamount)

                                                            End If
                                                            If row.Cells("dl_percent").Value <> 0 Then
                                                                If row.Cells("dl_rate").Value <> 0 And CheckNoTax.Checked = False Then
                                                                    Dim otax As New oldTax(TaxCode, 0, Amount * (row.Cells("dl_percent").Value / 100) * -1, ExemptCodes, False, 0, 0, Nothing)
                                                                    TaxAmount = otax.TaxAmount
                                                                    taxontax = otax.TaxOnTaxItem
                                                                    taxontaxamount = otax.TaxOnTaxAmount
                                                                End If
                                                                AddItem(row.Cells("dl_item").Value, row.Cells("dl_desc").Value, 0, 0,
                                                                        FormatNumber(Amount * (row.Cells("dl_percent").Value / 100) * -1, 2),
                                                                        0, "", TaxCode, taxauth, TaxAmount, Tran_cd, iReceiptType, PayType, InvDate, DueDate, iTerm, iLocation, 0, iDriver, 0, 0, False,
                                                                        0, 0, 0, GlAccount, ExemptCodes, taxontax, taxontaxamount)
                                                            End If
                                                        Else
                                                            'BYPASS TAXES IF DISCOUNT DOES NOT INITIATE TAX
                                                            TaxCode = ""
                                                            taxontax = ""
                                                            TaxAmount = 0
                                                            taxontaxamount = 0
                                                            If row.Cells("dl_rate").Value <> 0 Then
                                                                AddItem(row.Cells("dl_item").Value, row.Cells("dl_desc").Value, 0, 0, _
                                                                FormatNumber(Quantity * row.Cells("dl_rate").Value * -1, 2), 0, "", TaxCode, taxauth, TaxAmount, Tran_cd, iReceiptType, PayType, InvDate, DueDate, iTerm, iLocation, 0, iDriver, 0, 0, False, _
                                                                0, 0, 0, GlAccount, ExemptCodes, taxontax, taxontaxamount)
                                                            End If
                                                            If row.Cells("dl_percent").Value <> 0 Then
                                                                AddItem(row.Cells("dl_item").Value, row.Cells("dl_desc").Value, 0, 0, _
                                                                FormatNumber(Amount * (row.Cells("dl_percent").Value / 100) * -1, 2), 0, "", TaxCode, taxauth, TaxAmount, Tran_cd, iReceiptType, PayType, InvDate, DueDate, iTerm, iLocation, 0, iDriver, 0, 0, False, _
                                                                0, 0, 0, GlAccount, ExemptCodes, taxontax, taxontaxamount)
                                                            End If
                                                        End If
                                                    End If
                                                Next
                                            End If
                                            ' The remainder is taken from TextQTY before TextQTY
                                            ' itself is rewritten. Swapping the two statements
                                            ' would subtract the billed part twice. Example:
                                            ' TextQTY 500 with 300 billed from the contract leaves
                                            ' 200 in both Quantity and the text box.
                                            If PriceChanged Then
                                                Quantity = TextQTY.Text - (.Amount / UPR)
                                                TextQTY.Text = TextQTY.Text - (.Amount / UPR)
                                            Else
                                                Quantity = TextQTY.Text - (tankRow.cm_balance)
                                                TextQTY.Text = TextQTY.Text - (tankRow.cm_balance)
                                            End If
                                            ' Zeroing both balances in the loaded row keeps the
                                            ' next item scan from counting this contract again.
                                            ' The GoTo then repeats the lookup for the remaining
                                            ' quantity. There the dialog can pick another
                                            ' contract, or be cancelled so the rest is billed at
                                            ' regular price.
                                            tankRow.cm_balance = 0
                                            tankRow.cm_amtbalance = 0
                                            GoTo ContractCheck
                                        Else
                                            'CALCULATE TAXES
                                            If CheckNoTax.Checked Then
                                                TaxCode = ""                            'DON'T ADJUST TAX, BUT PROCESS LINE ITEM NONTAXED
                                                taxontax = ""
                                                TaxAmount = 0
                                                taxontaxamount = 0
                                            Else
                                                TaxCode = ComboTaxCode.SelectedValue                            'GET TAX INFO FOR INCOMPLETE LINE ITEM
                                                Dim otax As New oldTax(TaxCode, Quantity, Amount, ExemptCodes, False, 0, 0, Nothing)
                                                TaxAmount = otax.TaxAmount
                                                taxontax = otax.TaxOnTaxItem
                                                taxontaxamount = otax.TaxOnTaxAmount

                                            End If

                                            'RECORD INITIAL LINE ITEM AND UPDATE DATAROW
                                            AddItem(Item, ItemDesc, Quantity, UPR, Amount, ContractNum, ContractType, TaxCode, taxauth, TaxAmount, _
                                                    Tran_cd, iReceiptType, PayType, InvDate, DueDate, iTerm, iLocation, TankNum, iDriver, PpAmount, _
                                                    iDiscDays, Deposit, intLong, intLat, EnergyGallons, "", ExemptCodes, taxontax, taxontaxamount)
                                            ' Saved before the discount lines overwrite TaxCode,
                                            ' so the surcharge block can restore the item line's
                                            ' code.
                                            ItemTaxCode = TaxCode

                                            If dispDep = True Then
                                                AddItem(My.Settings.DepositItem, "Deposit Refund", Quantity * -1, dispdepupr, FormatNumber((Quantity * -1) * dispdepupr, 2), 0, "", _
                                                "", "", 0, Tran_cd, iReceiptType, PayType, InvDate, DueDate, iTerm, iLocation, 0, 0, 0, iDiscDays, Deposit, 0, 0, EnergyGallons, "", ExemptCodes, "", 0)
                                                dispDep = False
                                            End If

                                            ' Same bank-discount lines as in the split case, using
                                            ' the quantity and amount of this final contract line.
                                            If ContractType = "BK" And My.Settings.AllowBKDisc = True Then
                                                For Each row As DataGridViewRow In DiscountList.Rows
                                                    If row.Cells("dl_checked").Value = True Then
                                                        GlAccount = ""
                                                        If My.Settings.DiscountXover = True Then
                                                            GlAccount = GLNumber(Item)
                                                        End If
                                                        If CheckNoTax.Checked Then
                                                            TaxCode = ""
                                                            taxontax = ""
                                                            TaxAmount = 0
                                                            taxontaxamount = 0
                                                        Else
                                                            TaxCode = ComboTaxCode.SelectedValue
                                                            If row.Cells("dl_rate").Value <> 0 Then
                                                                Dim otax As New oldTax(TaxCode, 0, Quantity * row.Cells("dl_rate").Value * -1, ExemptCodes, False, 0, 0, Nothing)
                                                                TaxAmount = otax.TaxAmount
                                                                taxontax = otax.TaxOnTaxItem
                                                                taxontaxamount = otax.TaxOnTaxAmount
                                                            End If
                                                            If row.Cells("dl_percent").Value <> 0 Then
                                                                Dim otax As New oldTax(TaxCode, 0, Quantity * (row.Cells("dl_percent").Value / 100) * -1, ExemptCodes, False, 0, 0, Nothing)
                                                                TaxAmount = otax.TaxAmount
                                                                taxontax = otax.TaxOnTaxItem
                                                                taxontaxamount = otax.TaxOnTaxAmount
                                                            End If
                                                        End If
                                                        If My.Settings.DiscountsInvokingItemTax Then
                                                            If row.Cells("dl_rate").Value <> 0 Then
                                                                AddItem(row.Cells("dl_item").Value, row.Cells("dl_desc").Value, 0, 0, _
                                                                FormatNumber(Quantity * row.Cells("dl_rate").Value * -1, 2), 0, "", TaxCode, taxauth, TaxAmount, Tran_cd, iReceiptType, PayType, InvDate, DueDate, iTerm, iLocation, 0, iDriver, 0, 0, False, _
                                                                0, 0, 0, GlAccount, ExemptCodes, taxontax, taxontaxamount)
                                                            End If
                                                            If row.Cells("dl_percent").Value <> 0 Then
                                                                AddItem(row.Cells("dl_item").Value, row.Cells("dl_desc").Value, 0, 0,
                                                                        FormatNumber(Amount * (row.Cells("dl_percent").Value / 100) * -1, 2),
                                                                        0, "", TaxCode, taxauth, TaxAmount, Tran_cd, iReceiptType, PayType, InvDate, DueDate, iTerm, iLocation, 0, iDriver, 0, 0, False, 0, 0, 0, GlAccount, ExemptCodes, taxontax, taxontaxamount)
                                                            End If
                                                        Else
                                                            TaxCode = ""
                                                            taxontax = ""
                                                            TaxAmount = 0
                                                            taxontaxamount = 0
                                                            If row.Cells("dl_rate").Value <> 0 Then
                                                                AddItem(row.Cells("dl_item").Value, row.Cells("dl_desc").Value, 0, 0, _
                                                                FormatNumber(Quantity * row.Cells("dl_rate").Value * -1, 2), 0, "", TaxCode, taxauth, TaxAmount, Tran_cd, iReceiptType, PayType, InvDate, DueDate, iTerm, iLocation, 0, iDriver, 0, 0, False, _
                                                                0, 0, 0, GlAccount, ExemptCodes, taxontax, taxontaxamount)

                                                            End If
                                                            If row.Cells("dl_percent").Value <> 0 Then
                                                                AddItem(row.Cells("dl_item").Value, row.Cells("dl_desc").Value, 0, 0,
                                                                        FormatNumber(Amount * (row.Cells("dl_percent").Value / 100) * -1, 2),
                                                                        0, "", TaxCode, taxauth, TaxAmount, Tran_cd, iReceiptType, PayType, InvDate, DueDate, iTerm, iLocation, 0, iDriver, 0, 0, False,
                                                                        0, 0, 0, GlAccount, ExemptCodes, taxontax, taxontaxamount)
                                                            End If
                                                        End If
                                                    End If
                                                Next
                                            End If

                                            Dim UPR2 As Double                          'DO SECOND PASS FOR UPR
                                            UPR2 = .Amount - Amount

                                            'CALCULATE BALANCE
                                            If .Price = 0 Then
                                                ' With a zero dialog price only the money balance is
                                                ' reduced. Example: 1000 available and a 210 line
                                                ' leaves 790.
                                                tankRow.cm_amtbalance = .Amount - Amount
                                            Else
                                                ' With a changed price, the remaining money is
                                                ' converted back to a quantity at the dialog's
                                                ' price, and the money balance is re-derived at the
                                                ' contract price. Otherwise the new balance is the
                                                ' dialog's quantity minus this line. Example: 500
                                                ' available with 100 delivered at cm_upr 2.10 leaves
                                                ' 400 and 840.
                                                If PriceChanged = True Then
                                                    tankRow.cm_balance = (.Amount - Amount) / .Price
                                                    tankRow.cm_amtbalance = tankRow.cm_balance * tankRow.cm_upr
                                                Else
                                                    tankRow.cm_balance = (.Quantity - Quantity)
                                                    tankRow.cm_amtbalance = tankRow.cm_balance * tankRow.cm_upr
                                                End If
                                            End If
                                        End If
                                    Else
                                        ' Cancelling the lookup drops the deposit flag and goes to
                                        ' a regular-price line.
                                        Deposit = False
                                        GoTo FormatLine
                                    End If

                                End With
                                End Using
                                ' After a contract line the regular-price section is skipped. Both
                                ' paths meet again at ContinueAdd.
                                GoTo ContinueAdd
                            Else
                                ' No qualifying contract: the deposit flag is cleared before the
                                ' regular-price line.
                                Deposit = False
                            End If
                        End If
                    End If
' Regular-price line, reached when no contract applies or the lookup was cancelled. Contract type
' and number are cleared so the line is not tied to a contract.
FormatLine:
                    ContractType = ""
                    ContractNum = 0

                    'override price for consumptives

                    If hasPriceLevels = True AndAlso PriceLevelOverride = False Then
                        If ComboUPR.SelectedValue <> Nothing Then
                            UPR = ComboUPR.SelectedValue
                        Else
                            UPR = ComboUPR.Text
                        End If
                    Else
                        UPR = ComboUPR.Text
                    End If

                    ' Consumptive items are billed at zero price and zero amount. With
                    ' TaxOpenPriced off they are also forced untaxed.
                    If isConsumptive Then
                        UPR = 0
                        Amount = 0
                        If My.Settings.TaxOpenPriced = False Then
                            CheckNoTax.Checked = True
                        End If
                    Else
                        If My.Settings.TaxOpenPriced = False Then
                            If UPR = 0 Then
                                CheckNoTax.Checked = True
                            End If
                        End If
                        ' For transaction code 3 the amount is the negated TextAMT rather than
                        ' quantity times price. Example: TextAMT 25 gives -25, whatever the
                        ' quantity and price.
                        If ComboTranCode.SelectedValue = 3 Then
                            Amount = TextAMT.Text * -1
                        Else
                            ' Example: 100 at 2.10 gives 210.
                            Amount = Quantity * UPR                 'GET SALE $
                        End If
                    End If

                    If CheckNoTax.Checked Then
                        TaxCode = ""
                        taxontax = ""
                        TaxAmount = 0
                        taxontaxamount = 0
                    Else
                        TaxCode = ComboTaxCode.SelectedValue                            'GET TAX INFO
                        Dim otax As New oldTax(TaxCode, Quantity, Amount, ExemptCodes, False, 0, 0, Nothing)
                        TaxAmount = otax.TaxAmount
                        taxontax = otax.TaxOnTaxItem
                        taxontaxamount = otax.TaxOnTaxAmount

                    End If

                    ' The item line goes out with an empty GL account; GL numbers are set only on
                    ' discount lines.
                    AddItem(Item, ItemDesc, Quantity, UPR, Amount, ContractNum, ContractType, TaxCode, taxauth, TaxAmount, _
                            Tran_cd, iReceiptType, PayType, InvDate, DueDate, iTerm, iLocation, TankNum, iDriver, PpAmount, _
                            iDiscDays, Deposit, intLong, intLat, EnergyGallons, "", ExemptCodes, taxontax, taxontaxamount)
                    ' Kept for the surcharge before the discount lines reuse TaxCode.
                    ItemTaxCode = TaxCode

                    'insert discounts
                    If Not isConsumptive Then
                        ' For non-consumptive items, each checked discount row adds negative lines
                        ' here, whatever the contract type. Amounts follow the same rate and
                        ' percent rules as the bank discounts above.
                        For Each row As DataGridViewRow In DiscountList.Rows
                            If row.Cells("dl_checked").Value = True Then
                                GlAccount = ""
                                If My.Settings.DiscountXover = True Then
                                    GlAccount = GLNumber(Item)
                                End If
                                If CheckNoTax.Checked Then
                                    TaxCode = ""
                                    taxontax = ""
                                    TaxAmount = 0
                                    taxontaxamount = 0
                                Else
                                    TaxCode = ComboTaxCode.SelectedValue
                                    If row.Cells("dl_rate").Value <> 0 Then
                                        Dim otax As New oldTax(TaxCode, 0, Quantity * row.Cells("dl_rate").Value * -1, ExemptCodes, False, 0, 0, Nothing)
                                        TaxAmount = otax.TaxAmount
                                        taxontax = otax.TaxOnTaxItem
                                        taxontaxamount = otax.TaxOnTaxAmount
                                    End If
                                    If row.Cells("dl_percent").Value <> 0 Then
                                        Dim otax As New oldTax(TaxCode, 0, Amount * (row.Cells("dl_percent").Value / 100) * -1, ExemptCodes, False, 0, 0, Nothing)
                                        TaxAmount = otax.TaxAmount
                                        taxontax = otax.TaxOnTaxItem
                                        taxontaxamount = otax.TaxOnTaxAmount
                                    End If
                                End If

                                ' This setting decides whether these discount lines carry the
                                ' computed tax or go out untaxed.
                                If My.Settings.DiscountsInvokingItemTax Then
                                    If row.Cells("dl_rate").Value <> 0 Then
                                        AddItem(row.Cells("dl_item").Value, row.Cells("dl_desc").Value, 0, 0,
                                                FormatNumber(Quantity * row.Cells("dl_rate").Value * -1, 2),
                                                0, "", TaxCode, taxauth, TaxAmount, Tran_cd, iReceiptType, PayType, InvDate, DueDate, iTerm, iLocation, 0, iDriver, 0, 0, False,
                                                0, 0, 0, GlAccount, ExemptCodes, taxontax, taxontaxamount)
                                    End If
                                    If row.Cells("dl_percent").Value <> 0 Then
                                        AddItem(row.Cells("dl_item").Value, row.Cells("dl_desc").Value, 0, 0,
                                                FormatNumber(Amount * (row.Cells("dl_percent").Value / 100) * -1, 2),
                                                0, "", TaxCode, taxauth, TaxAmount, Tran_cd, iReceiptType, PayType, InvDate, DueDate, iTerm, iLocation, 0, iDriver, 0, 0, False,
                                                0, 0, 0, GlAccount, ExemptCodes, taxontax, taxontaxamount)
                                    End If

                                Else
                                    'BYPASS TAXES IF DISCOUNT DOES NOT INITIATE TAX
                                    TaxCode = ""
                                    taxontax = ""
                                    TaxAmount = 0
                                    taxontaxamount = 0
                                    If row.Cells("dl_rate").Value <> 0 Then
                                        AddItem(row.Cells("dl_item").Value, row.Cells("dl_desc").Value, 0, 0,
                                                                FormatNumber(Quantity * row.Cells("dl_rate").Value * -1, 2),
                                                                0, "", TaxCode, taxauth, TaxAmount, Tran_cd, iReceiptType, PayType, InvDate, DueDate, iTerm, iLocation, 0, iDriver, 0, 0, False,
                                                0, 0, 0, GlAccount, ExemptCodes, taxontax, taxontaxamount)
                                    End If
                                    If row.Cells("dl_percent").Value <> 0 Then
                                        AddItem(row.Cells("dl_item").Value, row.Cells("dl_desc").Value, 0, 0,
                                                FormatNumber(Amount * (row.Cells("dl_percent").Value / 100) * -1, 2),
                                                0, "", TaxCode, taxauth, TaxAmount, Tran_cd, iReceiptType, PayType, InvDate, DueDate, iTerm, iLocation, 0, iDriver, 0, 0, False,
                                                0, 0, 0, GlAccount, ExemptCodes, taxontax, taxontaxamount)
                                    End If
                                End If
                            End If
                        Next
                    End If
' Contract and regular-price paths meet here.
ContinueAdd:

                    ' DoEvents runs queued window messages, so click handlers and other events can
                    ' run at this point, partway through adding lines.
                    Application.DoEvents()                              'CHECK IF TICKET NEEDS TO BE CANCELLED

                    ' The surcharge is added at most once per triggering line. The flag is cleared
                    ' before the recursive call, and the nested AddLineItem, finding it False,
                    ' adds no further surcharge.
                    If addSurcharge = True And isConsumptive = False Then
                        addSurcharge = False                            'END SURCHARGES FUNCTION
                        TaxCode = ItemTaxCode                           'TAKE THE ITEM LINE'S TAX CODE BACK FROM THE DISCOUNT LINES
                        ResetItem()                                     'RESET DATA INPUT SCREEN FOR NEW LINE ITEM
                        ' With FuelSurchargeTax on, a prompt decides whether to ask for a tax
                        ' code. OK opens FuelTaxcode, and its chosen code taxes the surcharge. Any
                        ' other result falls back to the EnergyFuelSurchargeTax rule, as does the
                        ' setting being off.
                        If My.Settings.FuelSurchargeTax Then 'pops up tax code setting
                            Dim SurchargeTax As New FuelSurchargeTax
                            SurchargeTax.ShowDialog()
                            If SurchargeTax.DialogResult = Windows.Forms.DialogResult.OK Then
                                Dim taxer As New FuelTaxcode
                                taxer.ShowDialog()
                                TaxCode = taxer.taxcode
                                ' The surcharge is entered by filling the item controls with the
                                ' configured item, a quantity of 1 and the configured amount as
                                ' unit price, then running AddLineItem again. It therefore passes
                                ' through the same validation, contract lookup, discounts and tax
                                ' steps as a typed line.
                                ComboItem.SelectedValue = My.Settings.EnergyFuelSurchargeItem
                                TextQTY.Text = 1
                                ' This OK branch does not consult the price-level override; the
                                ' two fallback branches below do.
                                If hasPriceLevels = True Then
                                    ComboUPR.SelectedValue = My.Settings.EnergyFuelSurchargeAmount
                                Else
                                    ComboUPR.Text = My.Settings.EnergyFuelSurchargeAmount
                                End If
                                ComboTaxCode.SelectedValue = TaxCode
                                CheckNoTax.Checked = False
                                ' The nested call ends with its own InvHeaderEnabled and
                                ' ResetItem. This outer call reaches them again after the nested
                                ' call returns.
                                AddLineItem()
                            Else

                                ComboItem.SelectedValue = My.Settings.EnergyFuelSurchargeItem
                                TextQTY.Text = 1
                                If hasPriceLevels = True AndAlso PriceLevelOverride = False Then
                                    ComboUPR.SelectedValue = My.Settings.EnergyFuelSurchargeAmount
                                Else
                                    ComboUPR.Text = My.Settings.EnergyFuelSurchargeAmount
                                End If

                                'SET TAXES
                                Select Case My.Settings.EnergyFuelSurchargeTax
                                    ' Setting 0 reuses the item line's tax code, put back into
                                    ' TaxCode above after the discount lines. An empty code makes
                                    ' the surcharge untaxed.
                                    Case 0
                                        'tax code
                                        If TaxCode = "" Then
                                            ComboTaxCode.SelectedValue = -1
                                            CheckNoTax.Checked = True
                                        Else
                                            ComboTaxCode.SelectedValue = TaxCode
                                            CheckNoTax.Checked = False
                                        End If
                                    ' Setting 1 changes nothing, so the surcharge uses the tax
                                    ' controls as ResetItem left them.
                                    Case 1

                                End Select
                                AddLineItem()
                            End If
                        Else
                            'No Prompt for Surcharge Tax
                            ComboItem.SelectedValue = My.Settings.EnergyFuelSurchargeItem
                            TextQTY.Text = 1
                            If hasPriceLevels = True AndAlso PriceLevelOverride = False Then
                                ComboUPR.SelectedValue = My.Settings.EnergyFuelSurchargeAmount
                            Else
                                ComboUPR.Text = My.Settings.EnergyFuelSurchargeAmount
                            End If
                            'SET TAXES
                            Select Case My.Settings.EnergyFuelSurchargeTax
                                Case 0
                                    'tax code
                                    If TaxCode = "" Then
                                        ComboTaxCode.SelectedValue = -1
                                        CheckNoTax.Checked = True
                                    Else
                                        ComboTaxCode.SelectedValue = TaxCode
                                        CheckNoTax.Checked = False
                                    End If
                                Case 1

                            End Select
                            ' Same recursive entry as above, with the tax code chosen by the
                            ' EnergyFuelSurchargeTax rule.
                            AddLineItem()
                        End If
                    End If

                Else
                    ' Second half, for AllowPriceLevelChanges off: the price comes only from
                    ' ComboUPR.Text. Zero-price prompt, item validation, item lookup and field
                    ' gathering match the first half.
                    If ComboUPR.Text = 0 And My.Settings.EnergyPromptZeroPrice = True Then
                        If MessageBox.Show("You are attempting to add an item without a unit price." & vbCrLf & "Are you sure you want to do this?", My.Application.Info.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                            Exit Sub
                        End If
                    End If
                    If ComboItem.SelectedIndex < 0 Then
                        ErrPro.SetError(ComboItem, "A valid item is required.")
                        InvalidInput()
                        Exit Sub
                    Else
                        ErrPro.SetError(ComboItem, Nothing)
                    End If

                    ' LOOK IN ITEM MASTER FOR CROSS REFERENCE TO QBDATE
                    Dim dataItem As data.item_masterRow
                    ' Same primary-key lookup as the first half; Nothing ends the method with a
                    ' message.
                    dataItem = Data.item_master.Rows.Find(ComboItem.SelectedValue)
                    If dataItem Is Nothing Then
                        MessageBox.Show("Invalid item; please try again.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                        Exit Sub
                    End If

                    Dim Item As String = Nothing                        'ACCOUNT ITEM #
                    Dim ItemDesc As String = Nothing                             'ACCOUNT ITEM DESCRIPTION
                    Dim ContractType As String = ""                     'ACCOUNT CONTRACT TYPE
                    Dim TaxCode As String = ""                          'ACCOUNT TAX CODE
                    Dim ItemTaxCode As String = ""                      'ITEM LINE TAX CODE, KEPT FOR THE SURCHARGE
                    Dim taxauth As String = ""                          'TAX AUTHORITY
                    Dim Quantity As Double                              'ACCOUNT TOTAL QUANTITY
                    Dim UPR As Double = 0                               'ACCOUNT UNIT $ PER UNIT
                    Dim Amount As Double = 0                            'ACCOUNT TOTAL $
                    Dim TaxAmount As Double = 0                         'ACCOUNT TOTAL $ TAX
                    Dim ContractNum As Integer = 0                      'ACCOUNT CONTRACT NUMBER
                    Dim Tran_cd As String                               'ACCOUNT TRANSACTION CODE
                    Dim iReceiptType As String                          'ACCOUNT RECEIPT TYPE
                    Dim PayType As String = ""                          'ACCOUNT PAY TYPE
                    Dim iTerm As Integer                                'ACCOUNT TERMS
                    Dim iLocation As Integer                            'ACCOUNT LOCATION
                    Dim TankNum As Integer                              'ACCOUNT TANK #
                    Dim iDriver As Integer                              'ACCOUNT DRIVER #
                    Dim PpAmount As Integer                             'ACCOUNT % FULL
                    Dim EnergyGallons As Double = 0                     'ACCOUNT ENERGY GALLONS
                    Dim InvDate As Date                                 'ACCOUNT INVOICE DATE
                    Dim DueDate As Date                                 'ACCOUNT DUE DATE
                    Dim iDiscDays As Integer                            'DISCOUNT DAYS
                    Dim Deposit As Boolean                              'ACCOUNT DEPOSIT $
                    Dim intLong As Double = 0                           'LONG COORD
                    Dim intLat As Double = 0                            'LAT COORD
                    Dim GlAccount As String = ""                        'GLNUMBER
                    Dim ExemptCodes As String = ""                      'EXEMPT CODES
                    Dim taxontax As String = ""                         'TAX ON TAX DESC
                    Dim taxontaxamount As Double = 0                    'TAX ON TAX AMOUNT
                    Dim tankRow As data.contract_masterRow = Nothing    'SELECTED CONTRACT
                    Dim dispDep As Boolean = False                      'ADD DEPOSIT REFUND LINE
                    Dim dispdepupr As Double = 0                        'DEPOSIT REFUND UNIT PRICE

                    'convert inputs to match table fields 
                    Quantity = TextQTY.Text                             'GET QTY
                    Item = ComboItem.SelectedValue                      'GET CODE
                    ItemDesc = ItemDescription(Item, ItemDescriptionType.InternalOnly)                 'ACCOUNT ITEM DESCRIPTION
                    iTerm = ComboTerm.SelectedValue                     'GET CODE
                    iLocation = TextLocation.Text                       'GET LOCATION
                    If dataItem.Isim_energyNull = False Then
                        If dataItem.im_energy = 1 Then
                            EnergyGallons = Quantity
                        Else
                            EnergyGallons = 0
                        End If
                    Else
                        EnergyGallons = 0
                    End If
                    ' Same tank and bill-through handling as the first half.
                    If ComboTank.Enabled Then
                        TankNum = ComboTank.SelectedValue
                        iDriver = TextDriver.Text
                        PpAmount = TextPercentFull.Text
                        intLong = iLat
                        intLat = iLong
                        If Not My.Settings.EnergyAllowBillToOnFly Then
                            'Case 1: Standard Energy;     Use "Default" BillThru from Tank Master
                            Dim tBillThru As Long? = Tank_masterTableAdapter.BillThru(ComboAccount.SelectedValue, TankNum)
                            If tBillThru IsNot Nothing AndAlso tBillThru <> 0 Then
                                billthru = tBillThru.Value
                            End If
                        Else
                            'Case 2: Allow Bill to on Fly;   Use ComboBillTo Selection
                            billthru = CLng(ComboBillTo.SelectedValue)
                        End If
                    Else
                        TankNum = 0
                        iDriver = TextDriver.Text
                        PpAmount = 0
                        intLong = 0
                        intLat = 0
                    End If
                    InvDate = DateTimeInv.Value.ToShortDateString
                    DueDate = DateTimeDue.Value.ToShortDateString
                    Deposit = CheckDeposit.Checked
                    ExemptCodes = ExemptionCodes()                      'GET EXEMPT CODES

' Loop label for this half, playing the role of ContractCheck. The GoTo after a used-up contract
' returns here with the remaining quantity.
bkcontract:
                    Dim contractfound As Boolean = False                'CONTRACT MATCH IT'M BALANCE STATUS
                    Dim PriceChanged As Boolean = False                 'PRICE OVERRIDE RETURN STATUS CLEAR
                    iReceiptType = ComboTranType.SelectedValue          'SET RECEIPT TYPE
                    Tran_cd = ComboTranCode.SelectedValue

                    'defaults
                    PayType = ""

                    If Tran_cd = 3 Then addSurcharge = False            'NO MORE SURCHARGES ON REBATES

                    If ComboPayType.Enabled Then PayType = ComboPayType.SelectedValue
                    If IsDBNull(PayType) Then PayType = ""              'GET PAY TYPE

                    'get discount
                    If CheckNoDiscounts.Checked = True Or isConsumptive Then
                        iDiscDays = 0                                                   'DON'T APPLY BANK DISCOUNT
                    Else
                        If ComboDiscounts.Text <> Nothing Then
                            iDiscDays = ComboDiscounts.Text
                        End If
                    End If

                    If Not isConsumptive Then
                        If Data.contract_master.Rows.Count > 0 Then
                            For Each row_contract As data.contract_masterRow In Data.contract_master
                                If row_contract.cm_item = ComboItem.SelectedValue And (row_contract.cm_balance <> 0 Or row_contract.cm_amtbalance <> 0) Then
                                    contractfound = True
                                End If
                            Next

                            ' Here too, with EnforceContractItem off, any loaded contract row
                            ' opens the lookup.
                            If Data.contract_master.Rows.Count <> 0 And My.Settings.EnforceContractItem = False Then
                                contractfound = True
                            End If

                            If contractfound = True Then
                                'LOOKUP CONTRACT
                                Dim ContractForm As New LookupContract

                                With ContractForm
                                    .TankContract = tankContract
                                    Dim billToContracts As Boolean = False
                                    Select Case My.Settings.EnergyEnableBillThru
                                        Case False
                                            If My.Settings.EnergyAllowBillToOnFly Then
                                                ' In this half, a bill-to of Nothing also keeps the
                                                ' delivery account, in this branch and in the
                                                ' bill-thru branch below.
                                                If ComboAccount.SelectedValue <> ComboBillTo.SelectedValue And ComboBillTo.SelectedValue <> Nothing Then
                                                    .AcctNumber = ComboBillTo.SelectedValue
                                                    .AcctName = ComboBillTo.Text
                                                    Contract_masterTableAdapter.Fill_Account(Data.contract_master, ComboBillTo.SelectedValue)
                                                Else
                                                    .AcctNumber = ComboAccount.SelectedValue
                                                    .AcctName = ComboAccount.Text
                                                End If
                                            Else
                                                .AcctNumber = ComboAccount.SelectedValue
                                                .AcctName = ComboAccount.Text
                                            End If

                                        Case True

                                            Dim hasBillThru As Boolean = False

                                            For Each row_company_info As data.company_infoRow In dtCI
                                                If ComboBillTo.SelectedValue = row_company_info.ci_billthru Then 'bill to
                                                    hasBillThru = True
                                                    Exit For
                                                End If
                                            Next

                                            ' As in the first half, contracts are loaded for the
                                            ' delivery account when the bill-to is a bill-thru
                                            ' company.
                                            If hasBillThru Then 'has bill to; use account
                                                .AcctNumber = ComboAccount.SelectedValue
                                                .AcctName = ComboAccount.Text
                                                Contract_masterTableAdapter.Fill_Account(Data.contract_master, ComboAccount.SelectedValue)

                                                Contract_masterBindingSource.Sort = "cm_item, cm_created"

                                            Else 'no bill to; assign as per settings
                                                If My.Settings.EnergyAllowBillToOnFly Then
                                                    If ComboAccount.SelectedValue <> ComboBillTo.SelectedValue And ComboBillTo.SelectedValue <> Nothing Then
                                                        .AcctNumber = ComboBillTo.SelectedValue
                                                        .AcctName = ComboBillTo.Text
                                                        Contract_masterTableAdapter.Fill_Account(Data.contract_master, ComboBillTo.SelectedValue)
                                                        billToContracts = True

                                                        Contract_masterBindingSource.Sort = "cm_item, cm_created"
                                                    Else
                                                        .AcctNumber = ComboAccount.SelectedValue
                                                        .AcctName = ComboAccount.Text
                                                    End If
                                                Else
                                                    .AcctNumber = ComboAccount.SelectedValue
                                                    .AcctName = ComboAccount.Text
                                                End If
                                            End If
                                    End Select
                                    .ItemNumber = ComboItem.SelectedValue               'INTITIAL ITEM NUMBER
                                    .InvoiceDate = DateTimeInv.Value
                                    .Contracts = Data.contract_master
                                    .Quantity = Quantity
                                    .ShowPrepays = True
                                    .DepositRefund = CheckDeposit.Checked
                                    .ShowDialog()

                                    ' OK applies the chosen contract; any other result bills at
                                    ' regular price at FormatLine2.
                                    If .DialogResult = Windows.Forms.DialogResult.OK Then
                                        Deposit = .DepositRefund
                                        ' Same money-down capture as the first half; Me.iTerm is
                                        ' the form field, not this line's term.
                                        bMoneyDown = .MoneyDownContract
                                        If bMoneyDown = True Then
                                            sItem = .ItemNumber
                                            Me.iTerm = .TermCode
                                            dUPR = .Price
                                            depUPR = .DepPrice
                                            depUPR2 = .DepPrice
                                        End If
                                        ' Item replacement or the PriceChanged flag, as in the
                                        ' first half.
                                        If My.Settings.EnergyNoItemReplace = False Then
                                            Item = .ItemNumber
                                            ItemDesc = ItemDescription(Item, ItemDescriptionType.InternalOnly)
                                            ComboItem.SelectedValue = Item
                                        Else
                                            PriceChanged = Item <> .ItemNumber
                                        End If

                                        If (ComboAccount.SelectedValue <> ComboBillTo.SelectedValue And ComboBillTo.SelectedValue <> Nothing And Not My.Settings.EnergyEnableBillThru) Or billToContracts Then
                                            tankRow = Data.contract_master.Rows.Find(New Object() {ComboBillTo.SelectedValue, .ContractNumber})
                                        Else
                                            tankRow = Data.contract_master.Rows.Find(New Object() {ComboAccount.SelectedValue, .ContractNumber})
                                        End If

                                        ContractType = tankRow.cm_type
                                        ContractNum = .ContractNumber
                                        Dim capcontract As Boolean = .CapContract

                                        ' Prepay forcing, identical to the first half.
                                        If ContractType = "PP" Then
                                            isPrepay = True                                 'SET GLOBAL PREPAY FLAG TO FORCE RECEIPT
                                            Tran_cd = 9
                                            PayType = ""                                    'DISABLE PAYTYPE FOR PREPAY DELIVERY
                                            iReceiptType = "R"
                                            ComboTranType.SelectedValue = "R"               'FORCE RECEIPT TRAN TYPE FOR PREPAY
                                            If My.Settings.AllowPPDisc = False Then
                                                iDiscDays = 0                               'DON'T APPLY PREPAY DISCOUNT
                                            End If
                                        Else
                                            ' Bank contract handling and deposit refund queueing,
                                            ' identical to the first half.
                                            If ContractType = "BK" Then                      'CHECK IF CONTRACT IS A BANK CONTRACT
                                                Tran_cd = ComboTranCode.SelectedValue            'GET TRANSACTION CODE AT DELIVERY TIME, BUT ASSUME USER INPUT TYPE CODE
                                                If My.Settings.AllowBKDisc = False Then     'CHECK CONTROL SET UP FOR MONEY DOWN DISCOUNTS
                                                    iDiscDays = 0                               'DON'T APPLY BANK DISCOUNT
                                                End If
                                                'CHECK FOR DEPOSIT ITEM AND CREATE DEPOSIT LINES
                                                If My.Settings.InterfaceType = "Agris 9" And My.Settings.DepositItem <> Nothing Then 'IF DEPOSIT ITEM ASSIGNED IN CONTROLS & AGRIS 9
                                                    dispDep = True
                                                    dispdepupr = tankRow.cm_deposit
                                                End If
                                            End If
                                        End If

                                        ' Same cap-contract rule as the first half.
                                        If My.Settings.InterfaceType = "Agris 9" And .CapContract = True And If(ComboUPR.SelectedValue Is Nothing, ComboUPR.Text, ComboUPR.SelectedValue) < tankRow.cm_upr Then
                                            UPR = If(ComboUPR.SelectedValue Is Nothing, ComboUPR.Text, ComboUPR.SelectedValue)
                                        Else
                                            If PriceChanged = True And bMoneyDown = False Then
                                                If ComboUPR.SelectedValue = Nothing Then
                                                    UPR = ComboUPR.Text
                                                Else
                                                    UPR = ComboUPR.SelectedValue
                                                End If
                                            Else
                                                UPR = tankRow.cm_upr
                                                If ContractType = "BK" And My.Settings.EnergyCapContracts = True Then
                                                    If tankRow.cm_upr > ComboUPR.SelectedValue Then
                                                        UPR = ComboUPR.SelectedValue
                                                    Else
                                                        UPR = tankRow.cm_upr
                                                    End If
                                                End If
                                                ' This cap test and the zero-price fallback below
                                                ' read the entered price from ComboUPR.Text.
                                                If capcontract = True And tankRow.cm_upr > ComboUPR.Text Then
                                                    UPR = ComboUPR.Text
                                                End If
                                            End If
                                            If UPR = 0 Then
                                                UPR = ComboUPR.Text
                                                PriceChanged = True
                                            End If
                                        End If

                                        ' Zero price ticks No Tax on the form when TaxOpenPriced
                                        ' is off.
                                        If My.Settings.TaxOpenPriced = False Then
                                            If UPR = 0 Then
                                                CheckNoTax.Checked = True
                                            End If
                                        End If

                                        'END OVERRIDE
                                        Amount = Quantity * UPR

                                        ' Split when the line exceeds the contract, as in the
                                        ' first half. The remainder goes back into TextQTY, and
                                        ' the GoTo re-enters at bkcontract.
                                        If Quantity > .Quantity Or Amount > .Amount Then
                                            If PriceChanged Then
                                                Amount = .Amount
                                                Quantity = .Amount / UPR
                                            Else
                                                Amount = tankRow.cm_balance * UPR
                                                Quantity = tankRow.cm_balance
                                            End If

                                            If CheckNoTax.Checked Then
                                                TaxCode = ""
                                                taxontax = ""
                                                TaxAmount = 0
                                                taxontaxamount = 0
                                            Else
                                                TaxCode = ComboTaxCode.SelectedValue
                                                Dim otax As New oldTax(TaxCode, Quantity, Amount, ExemptCodes, False, 0, 0, Nothing)
                                                TaxAmount = otax.TaxAmount
                                                taxontax = otax.TaxOnTaxItem
                                                taxontaxamount = otax.TaxOnTaxAmount
                                            End If

                                            'BILL EXCESS, NO OVERRIDE
                                            AddItem(Item, ItemDesc, Quantity, UPR, Amount, ContractNum, ContractType, TaxCode, taxauth, TaxAmount, _
                                                    Tran_cd, iReceiptType, PayType, InvDate, DueDate, iTerm, iLocation, TankNum, iDriver, PpAmount, _
                                                    iDiscDays, Deposit, intLong, intLat, EnergyGallons, GlAccount, ExemptCodes, taxontax, taxontaxamount)

                                            ' One deposit refund line per pass, negative quantity
                                            ' at the contract deposit.
                                            If dispDep = True Then
                                                AddItem(My.Settings.DepositItem, "Deposit Refund", Quantity * -1, dispdepupr, FormatNumber((Quantity * -1) * dispdepupr, 2), 0, "", _
                                                "", "", 0, Tran_cd, iReceiptType, PayType, InvDate, DueDate, iTerm, iLocation, 0, 0, 0, iDiscDays, Deposit, 0, 0, EnergyGallons, "", ExemptCodes, "", 0)
                                                dispDep = False
                                            End If

                                            ' Bank discount lines for the covered part, under the
                                            ' same AllowBKDisc condition.
                                            If ContractType = "BK" And My.Settings.AllowBKDisc = True Then
                                                For Each row As DataGridViewRow In DiscountList.Rows
                                                    If row.Cells("dl_checked").Value = True Then
                                                        GlAccount = ""
                                                        If My.Settings.DiscountXover = True Then
                                                            GlAccount = GLNumber(Item)
                                                        End If
                                                        If CheckNoTax.Checked Then
                                                            TaxCode = ""
                                                            taxontax = ""
                                                            TaxAmount = 0
                                                            taxontaxamount = 0
                                                        Else
                                                            TaxCode = ComboTaxCode.SelectedValue
                                                            If row.Cells("dl_rate").Value <> 0 Then
                                                                Dim otax As New oldTax(TaxCode, 0, Quantity * row.Cells("dl_rate").Value * -1, ExemptCodes, False, 0, 0, Nothing)
                                                                TaxAmount = otax.TaxAmount
                                                                taxontax = otax.TaxOnTaxItem
                                                                taxontaxamount = otax.TaxOnTaxAmount
                                                            End If
                                                            If row.Cells("dl_percent").Value <> 0 Then
                                                                Dim otax As New oldTax(TaxCode, 0, Quantity * (row.Cells("dl_percent").Value / 100) * -1, ExemptCodes, False, 0, 0, Nothing)
                                                                TaxAmount = otax.TaxAmount
                                                                taxontax = otax.TaxOnTaxItem
                                                                taxontaxamount = otax.TaxOnTaxAmount
                                                            End If
                                                        End If

                                                        If My.Settings.DiscountsInvokingItemTax Then
                                                            If row.Cells("dl_rate").Value <> 0 Then
                                                                AddItem(row.Cells("dl_item").Value, row.Cells("dl_desc").Value, 0, 0, _
                                                                FormatNumber(Quantity * row.Cells("dl_rate").Value * -1, 2), _
                                                                0, "", TaxCode, taxauth, TaxAmount, Tran_cd, iReceiptType, PayType, InvDate, DueDate, iTerm, iLocation, 0, iDriver, 0, 0, False, _
                                                                0, 0, 0, GlAccount, ExemptCodes, taxontax, taxontaxamount)
                                                            End If
                                                            If row.Cells("dl_percent").Value <> 0 Then
                                                                AddItem(row.Cells("dl_item").Value, row.Cells("dl_desc").Value, 0, 0,
                                                                        FormatNumber(Amount * (row.Cells("dl_percent").Value / 100) * -1, 2),
                                                                        0, "", TaxCode, taxauth, TaxAmount, Tran_cd, iReceiptType, PayType, InvDate, DueDate, iTerm, iLocation, 0, iDriver, 0, 0, False,
                                                                        0, 0, 0, GlAccount, ExemptCodes, taxontax, taxontaxamount)
                                                            End If
                                                        Else
                                                            'BYPASS TAXES IF DISCOUNT DOES NOT INITIATE TAX
                                                            TaxCode = ""
                                                            taxontax = ""
                                                            TaxAmount = 0
                                                            taxontaxamount = 0
                                                            If row.Cells("dl_rate").Value <> 0 Then
                                                                AddItem(row.Cells("dl_item").Value, row.Cells("dl_desc").Value, 0, 0, _
                                                                FormatNumber(Quantity * row.Cells("dl_rate").Value * -1, 2), 0, "", TaxCode, taxauth, TaxAmount, Tran_cd, iReceiptType, PayType, InvDate, DueDate, iTerm, iLocation, 0, iDriver, 0, 0, False, _
                                                                0, 0, 0, GlAccount, ExemptCodes, taxontax, taxontaxamount)
                                                            End If
                                                            If row.Cells("dl_percent").Value <> 0 Then
                                                                AddItem(row.Cells("dl_item").Value, row.Cells("dl_desc").Value, 0, 0, _
                                                                FormatNumber(Amount * (row.Cells("dl_percent").Value / 100) * -1, 2), 0, "", TaxCode, taxauth, TaxAmount, Tran_cd, iReceiptType, PayType, InvDate, DueDate, iTerm, iLocation, 0, iDriver, 0, 0, False, _
                                                                0, 0, 0, GlAccount, ExemptCodes, taxontax, taxontaxamount)
                                                            End If
                                                        End If
                                                    End If
                                                Next
                                            End If
                                            ' Remainder taken from TextQTY before the box is
                                            ' rewritten, as in the first half.
                                            If PriceChanged Then
                                                Quantity = TextQTY.Text - (.Amount / UPR)
                                                TextQTY.Text = TextQTY.Text - (.Amount / UPR)
                                            Else
                                                Quantity = TextQTY.Text - (tankRow.cm_balance)
                                                TextQTY.Text = TextQTY.Text - (tankRow.cm_balance)
                                            End If
                                            tankRow.cm_balance = 0
                                            tankRow.cm_amtbalance = 0
                                            ' Repeats the contract lookup for the remaining
                                            ' quantity.
                                            GoTo bkcontract
                                        Else
                                            'CALCULATE TAXES
                                            If CheckNoTax.Checked Then
                                                TaxCode = ""                            'DON'T ADJUST TAX, BUT PROCESS LINE ITEM NONTAXED
                                                taxontax = ""
                                                TaxAmount = 0
                                                taxontaxamount = 0
                                            Else
                                                TaxCode = ComboTaxCode.SelectedValue                            'GET TAX INFO FOR INCOMPLETE LINE ITEM
                                                Dim otax As New oldTax(TaxCode, Quantity, Amount, ExemptCodes, False, 0, 0, Nothing)
                                                TaxAmount = otax.TaxAmount
                                                taxontax = otax.TaxOnTaxItem
                                                taxontaxamount = otax.TaxOnTaxAmount
                                            End If

                                            'RECORD INITIAL LINE ITEM AND UPDATE DATAROW
                                            AddItem(Item, ItemDesc, Quantity, UPR, Amount, ContractNum, ContractType, TaxCode, taxauth, TaxAmount, _
                                                    Tran_cd, iReceiptType, PayType, InvDate, DueDate, iTerm, iLocation, TankNum, iDriver, PpAmount, _
                                                    iDiscDays, Deposit, intLong, intLat, EnergyGallons, "", ExemptCodes, taxontax, taxontaxamount)
                                            ItemTaxCode = TaxCode

                                            If dispDep = True Then
                                                AddItem(My.Settings.DepositItem, "Deposit Refund", Quantity * -1, dispdepupr, FormatNumber((Quantity * -1) * dispdepupr, 2), 0, "", _
                                                "", "", 0, Tran_cd, iReceiptType, PayType, InvDate, DueDate, iTerm, iLocation, 0, 0, 0, iDiscDays, Deposit, 0, 0, EnergyGallons, "", ExemptCodes, "", 0)
                                                dispDep = False
                                            End If

                                            ' Bank discount lines for the final contract line of
                                            ' this half.
                                            If ContractType = "BK" And My.Settings.AllowBKDisc = True Then
                                                For Each row As DataGridViewRow In DiscountList.Rows
                                                    If row.Cells("dl_checked").Value = True Then
                                                        GlAccount = ""
                                                        If My.Settings.DiscountXover = True Then
                                                            GlAccount = GLNumber(Item)
                                                        End If
                                                        ' Inside the contract balance in this branch, bank
                                                        ' discount lines carry the computed tax only when
                                                        ' DiscountsInvokingItemTax is set.
                                                        If CheckNoTax.Checked Or Not My.Settings.DiscountsInvokingItemTax Then
                                                            TaxCode = ""
                                                            taxontax = ""
                                                            TaxAmount = 0
                                                            taxontaxamount = 0
                                                        Else
                                                            TaxCode = ComboTaxCode.SelectedValue
                                                            If row.Cells("dl_rate").Value <> 0 Then
                                                                Dim otax As New oldTax(TaxCode, 0, Quantity * row.Cells("dl_rate").Value * -1, ExemptCodes, False, 0, 0, Nothing)
                                                                TaxAmount = otax.TaxAmount
                                                                taxontax = otax.TaxOnTaxItem
                                                                taxontaxamount = otax.TaxOnTaxAmount
                                                            End If
                                                            If row.Cells("dl_percent").Value <> 0 Then
                                                                Dim otax As New oldTax(TaxCode, 0, Quantity * (row.Cells("dl_percent").Value / 100) * -1, ExemptCodes, False, 0, 0, Nothing)
                                                                TaxAmount = otax.TaxAmount
                                                                taxontax = otax.TaxOnTaxItem
                                                                taxontaxamount = otax.TaxOnTaxAmount
                                                            End If
                                                        End If
                                                        ' Both the rate line and the percent line are added
                                                        ' here whatever the setting; only their tax fields
                                                        ' depend on it.
                                                        If row.Cells("dl_rate").Value <> 0 Then
                                                            AddItem(row.Cells("dl_item").Value, row.Cells("dl_desc").Value, 0, 0, _
                                                            FormatNumber(Quantity * row.Cells("dl_rate").Value * -1, 2), 0, "", TaxCode, taxauth, TaxAmount, Tran_cd, iReceiptType, PayType, InvDate, DueDate, iTerm, iLocation, 0, iDriver, 0, 0, False, _
                                                            0, 0, 0, GlAccount, ExemptCodes, taxontax, taxontaxamount)
                                                        End If
                                                        If row.Cells("dl_percent").Value <> 0 Then
                                                            AddItem(row.Cells("dl_item").Value, row.Cells("dl_desc").Value, 0, 0,
                                                                    FormatNumber(Amount * (row.Cells("dl_percent").Value / 100) * -1, 2),
                                                                    0, "", TaxCode, taxauth, TaxAmount, Tran_cd, iReceiptType, PayType, InvDate, DueDate, iTerm, iLocation, 0, iDriver, 0, 0, False,
                                                                    0, 0, 0, GlAccount, ExemptCodes, taxontax, taxontaxamount)
                                                        End If
                                                    End If
                                                Next
                                            End If

                                            Dim UPR2 As Double                          'DO SECOND PASS FOR UPR
                                            UPR2 = .Amount - Amount

                                            'CALCULATE BALANCE
                                            If .Price = 0 Then
                                                tankRow.cm_amtbalance = .Amount - Amount
                                            Else
                                                ' Balance update with the same rules and numbers as
                                                ' the first half.
                                                If PriceChanged = True Then
                                                    tankRow.cm_balance = (.Amount - Amount) / .Price
                                                    tankRow.cm_amtbalance = tankRow.cm_balance * tankRow.cm_upr
                                                Else
                                                    tankRow.cm_balance = (.Quantity - Quantity)
                                                    tankRow.cm_amtbalance = tankRow.cm_balance * tankRow.cm_upr
                                                End If
                                            End If
                                        End If
                                    Else
                                        ' Cancelled lookup: no deposit flag, regular-price line.
                                        Deposit = False
                                        GoTo FormatLine2
                                    End If

                                End With
                                ' After a contract line the regular-price section of this half is
                                ' skipped.
                                GoTo ContinueAdd2
                            Else
                                Deposit = False
                            End If
                        End If
                    End If
' Regular-price line for this half. The price is always the combo text, because this half has no
' price-level values.
FormatLine2:
                    ContractType = ""
                    ContractNum = 0
                    UPR = ComboUPR.Text

                    ' Consumptive items get zero price and amount, and are forced untaxed when
                    ' TaxOpenPriced is off.
                    If isConsumptive Then
                        UPR = 0
                        Amount = 0
                        If My.Settings.TaxOpenPriced = False Then '"If Selected, Force Taxless for Unpriced Items.")
                            CheckNoTax.Checked = True
                        End If
                    Else
                        If My.Settings.TaxOpenPriced = False Then
                            If UPR = 0 Then
                                CheckNoTax.Checked = True
                            End If
                        End If
                        ' Code 3 takes the negated TextAMT as the amount, as in the first half.
                        If ComboTranCode.SelectedValue = 3 Then
                            Amount = TextAMT.Text * -1
                        Else
                            Amount = Quantity * UPR                 'GET SALE $
                        End If
                    End If

                    If CheckNoTax.Checked Then
                        TaxCode = ""
                        taxontax = ""
                        TaxAmount = 0
                        taxontaxamount = 0
                    Else
                        TaxCode = ComboTaxCode.SelectedValue                            'GET TAX INFO
                        Dim otax As New oldTax(TaxCode, Quantity, Amount, ExemptCodes, False, 0, 0, Nothing)
                        TaxAmount = otax.TaxAmount
                        taxontax = otax.TaxOnTaxItem
                        taxontaxamount = otax.TaxOnTaxAmount

                    End If

                    AddItem(Item, ItemDesc, Quantity, UPR, Amount, ContractNum, ContractType, TaxCode, taxauth, TaxAmount, _
                            Tran_cd, iReceiptType, PayType, InvDate, DueDate, iTerm, iLocation, TankNum, iDriver, PpAmount, _
                            iDiscDays, Deposit, intLong, intLat, EnergyGallons, "", ExemptCodes, taxontax, taxontaxamount)
                    ' Kept for the surcharge before discount lines reuse TaxCode.
                    ItemTaxCode = TaxCode

                    'insert discounts
                    If Not isConsumptive Then
                        ' Checked discount rows add negative lines for any non-consumptive item,
                        ' as in the first half.
                        For Each row As DataGridViewRow In DiscountList.Rows
                            If row.Cells("dl_checked").Value = True Then
                                GlAccount = ""
                                If My.Settings.DiscountXover = True Then
                                    GlAccount = GLNumber(Item)
                                End If
                                If CheckNoTax.Checked Then
                                    TaxCode = ""
                                    taxontax = ""
                                    TaxAmount = 0
                                    taxontaxamount = 0
                                Else
                                    TaxCode = ComboTaxCode.SelectedValue
                                    If row.Cells("dl_rate").Value <> 0 Then
                                        Dim otax As New oldTax(TaxCode, 0, Quantity * row.Cells("dl_rate").Value * -1, ExemptCodes, False, 0, 0, Nothing)
                                        TaxAmount = otax.TaxAmount
                                        taxontax = otax.TaxOnTaxItem
                                        taxontaxamount = otax.TaxOnTaxAmount
                                    End If
                                    If row.Cells("dl_percent").Value <> 0 Then
                                        Dim otax As New oldTax(TaxCode, 0, Amount * (row.Cells("dl_percent").Value / 100) * -1, ExemptCodes, False, 0, 0, Nothing)
                                        TaxAmount = otax.TaxAmount
                                        taxontax = otax.TaxOnTaxItem
                                        taxontaxamount = otax.TaxOnTaxAmount
                                    End If
                                End If

                                If My.Settings.DiscountsInvokingItemTax Then
                                    If row.Cells("dl_rate").Value <> 0 Then
                                        AddItem(row.Cells("dl_item").Value, row.Cells("dl_desc").Value, 0, 0,
                                                FormatNumber(Quantity * row.Cells("dl_rate").Value * -1, 2),
                                                0, "", TaxCode, taxauth, TaxAmount, Tran_cd, iReceiptType, PayType, InvDate, DueDate, iTerm, iLocation, 0, iDriver, 0, 0, False,
                                                0, 0, 0, GlAccount, ExemptCodes, taxontax, taxontaxamount)
                                    End If
                                    If row.Cells("dl_percent").Value <> 0 Then
                                        AddItem(row.Cells("dl_item").Value, row.Cells("dl_desc").Value, 0, 0,
                                                FormatNumber(Amount * (row.Cells("dl_percent").Value / 100) * -1, 2),
                                                0, "", TaxCode, taxauth, TaxAmount, Tran_cd, iReceiptType, PayType, InvDate, DueDate, iTerm, iLocation, 0, iDriver, 0, 0, False,
                                                0, 0, 0, GlAccount, ExemptCodes, taxontax, taxontaxamount)
                                    End If

                                Else
                                    'BYPASS TAXES IF DISCOUNT DOES NOT INITIATE TAX
                                    TaxCode = ""
                                    taxontax = ""
                                    TaxAmount = 0
                                    taxontaxamount = 0
                                    If row.Cells("dl_rate").Value <> 0 Then
                                        AddItem(row.Cells("dl_item").Value, row.Cells("dl_desc").Value, 0, 0,
                                                                FormatNumber(Quantity * row.Cells("dl_rate").Value * -1, 2),
                                                                0, "", TaxCode, taxauth, TaxAmount, Tran_cd, iReceiptType, PayType, InvDate, DueDate, iTerm, iLocation, 0, iDriver, 0, 0, False,
                                                0, 0, 0, GlAccount, ExemptCodes, taxontax, taxontaxamount)
                                    End If

                                    If row.Cells("dl_percent").Value <> 0 Then
                                        AddItem(row.Cells("dl_item").Value, row.Cells("dl_desc").Value, 0, 0,
                                                FormatNumber(Amount * (row.Cells("dl_percent").Value / 100) * -1, 2),
                                                0, "", TaxCode, taxauth, TaxAmount, Tran_cd, iReceiptType, PayType, InvDate, DueDate, iTerm, iLocation, 0, iDriver, 0, 0, False,
                                                0, 0, 0, GlAccount, ExemptCodes, taxontax, taxontaxamount)
                                    End If
                                End If
                            End If
                        Next
                    End If
' Contract and regular-price paths of this half meet here.
ContinueAdd2:

                    Application.DoEvents()                              'CHECK IF TICKET NEEDS TO BE CANCELLED

                    ' Surcharge added at most once, because the flag is cleared before the
                    ' recursive call.
                    If addSurcharge = True And isConsumptive = False Then
                        addSurcharge = False                            'END SURCHARGES FUNCTION
                        TaxCode = ItemTaxCode                           'TAKE THE ITEM LINE'S TAX CODE BACK FROM THE DISCOUNT LINES
                        ResetItem()                                     'RESET DATA INPUT SCREEN FOR NEW LINE ITEM
                        If My.Settings.FuelSurchargeTax Then
                            Dim SurchargeTax As New FuelSurchargeTax
                            SurchargeTax.ShowDialog()
                            If SurchargeTax.DialogResult = Windows.Forms.DialogResult.OK Then
                                Dim taxer As New FuelTaxcode
                                taxer.ShowDialog()
                                TaxCode = taxer.taxcode
                                ComboItem.SelectedValue = My.Settings.EnergyFuelSurchargeItem
                                TextQTY.Text = 1
                                ' In this half the OK branch sets the surcharge price through
                                ' SelectedValue; the two other branches set ComboUPR.Text.
                                ComboUPR.SelectedValue = My.Settings.EnergyFuelSurchargeAmount
                                ComboTaxCode.SelectedValue = TaxCode
                                CheckNoTax.Checked = False
                                ' The nested call runs the full priced-item path for the surcharge
                                ' line.
                                AddLineItem()
                            Else

                                ComboItem.SelectedValue = My.Settings.EnergyFuelSurchargeItem
                                TextQTY.Text = 1
                                ComboUPR.Text = My.Settings.EnergyFuelSurchargeAmount
                                'SET TAXES
                                Select Case My.Settings.EnergyFuelSurchargeTax
                                    Case 0
                                        'tax code
                                        If TaxCode = "" Then
                                            ComboTaxCode.SelectedValue = -1
                                            CheckNoTax.Checked = True
                                        Else
                                            ComboTaxCode.SelectedValue = TaxCode
                                            CheckNoTax.Checked = False
                                        End If
                                    Case 1

                                End Select
                                AddLineItem()
                            End If
                        Else
                            'No Prompt for Surcharge Tax
                            ComboItem.SelectedValue = My.Settings.EnergyFuelSurchargeItem
                            TextQTY.Text = 1
                            ComboUPR.Text = My.Settings.EnergyFuelSurchargeAmount
                            'SET TAXES
                            Select Case My.Settings.EnergyFuelSurchargeTax
                                Case 0
                                    'tax code
                                    If TaxCode = "" Then
                                        ComboTaxCode.SelectedValue = -1
                                        CheckNoTax.Checked = True
                                    Else
                                        ComboTaxCode.SelectedValue = TaxCode
                                        CheckNoTax.Checked = False
                                    End If
                                Case 1

                            End Select
                            ' Recursive entry with the tax code chosen by the
                            ' EnergyFuelSurchargeTax rule.
                            AddLineItem()
                        End If
                    End If
                End If

                'format entry area for new line item
            End If
            ' Runs after each completed priced line. After a surcharge it also runs inside the
            ' nested call, so it executes twice, both times with False.
            InvHeaderEnabled(False)                             'DISABLE FIELDS BECAUSE AT THIS PT ONLY ADD NEW LINES

            ' Clears the item entry controls for the next line. The early returns in the note and
            ' delivery paths, the validation exits and exceptions all skip it.
            ResetItem()
        Catch ex As Exception
            ' Errors are shown through ShowEx and not rethrown, so the caller, including an outer
            ' AddLineItem running a surcharge, carries on as if the call returned normally.
            ' AddItem calls made before the error are not reversed here.
            ShowEx(ex, False, Nothing)

        End Try
    End Sub



#End Region

End Class
