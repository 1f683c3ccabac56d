' Lets the user pick a contract to apply against an item for an account. The caller sets the
' account, item, invoice date, quantity, amount, location and flags, the contract_master rows
' (Contracts) and the table of already-used quantities and amounts (UsedContracts), then shows the
' form. Load fills the header labels and calls loadContracts, which filters the supplied rows into
' Data.Tables(0) for the grid. Each change of grid selection runs checkMoneyDown, which can switch
' the item, upr and term to a row's money-down values. Choosing a row by button, double-click or
' Enter runs SelectContract, which copies the row's figures into the fields, caps the applied
' quantity and amount at the row's balances, and returns OK for the caller to read through the
' properties.
Option Strict Off
Option Explicit On
Imports MySql.Data.MySqlClient
Public Class LookupContract
    Private acct As Long
    ''' <summary>
    ''' Item in use: set by the caller, then possibly replaced by ppTaxItem in loadContracts, by a
    ''' row's cm_mditem in checkMoneyDown, or by the chosen row in SelectContract; loadContracts
    ''' compares every row against its current value.
    ''' </summary>
    Private item As String
    Private cname As String
    Private invdate As Date
    ''' <summary>
    ''' Source rows that loadContracts filters and checkMoneyDown searches by contract number. The
    ''' Contracts property replaces this empty table, and without it nothing is listed.
    ''' </summary>
    Private dt As New data.contract_masterDataTable
    Private contract As Integer
    Private cap As Boolean
    Private qty As Double
    Private amt As Double
    Private oQty As Double
    Private oAmt As Double
    ''' <summary>
    ''' Read by SelectContract to turn a money balance into a quantity, and by loadContracts for
    ''' prepay rows that have no price of their own; checkMoneyDown and SelectContract overwrite it.
    ''' </summary>
    Private upr As Double
    Private dUPR As Double
    Private prepay As Boolean
    Private showall As Boolean
    Private moneydown As Boolean = False
    Private deposit As Boolean
    Private term As String
    Private _usedContractsTable As DataTable
    ''' <summary>
    ''' Used-contracts row for the contract being processed in loadContracts, or Nothing when that
    ''' contract has no recorded use.
    ''' </summary>
    Private _rUC As DataRow
    ''' <summary>
    ''' True while Load fills the grid, so that selection changes during the fill don't run
    ''' checkMoneyDown.
    ''' </summary>
    Private _isLoading As Boolean = False
    Private _selectedAccount As Long
    Private _loc As Long
    Private _appliedQTY As Double
    Private _appliedAMT As Double
    Private _itemDesc As String
    Private _isTax As Boolean
    Private _isMultiLine As Boolean
    Private _contractSeq As Long
    Private _type As String
    ''' <summary>
    ''' Caller's item, saved before loadContracts swaps in the tax item; Show All restores it.
    ''' </summary>
    Private _oldItem As String
    ''' <summary>
    ''' Held as Object and negated with Not under Option Strict Off. Once it is True, loadContracts
    ''' keeps the item instead of switching to the tax item.
    ''' </summary>
    Private _overrideTax As Object = False



    Public Property AcctNumber() As Long
        Get
            Return acct
        End Get
        Set(ByVal Value As Long)
            acct = Value
        End Set
    End Property
    Public Property ItemNumber() As String
        Get
            Return item
        End Get
        Set(ByVal Value As String)
            item = Value
        End Set
    End Property
    Public WriteOnly Property AcctName() As String
        Set(ByVal Value As String)
            cname = Value
        End Set
    End Property
    Public Property Amount() As Double
        Get
            Return amt
        End Get
        Set(ByVal Value As Double)
            amt = Value
        End Set
    End Property
    Public Property DepositRefund() As Boolean
        Get
            Return deposit
        End Get
        Set(ByVal Value As Boolean)
            deposit = Value
        End Set
    End Property
    Public WriteOnly Property InvoiceDate() As Date
        Set(ByVal Value As Date)
            invdate = Value
        End Set
    End Property
    Public WriteOnly Property Contracts() As data.contract_masterDataTable
        Set(ByVal Value As data.contract_masterDataTable)
            dt = Value
        End Set
    End Property

    Public Property Price() As Double
        Get
            Return upr
        End Get
        Set(ByVal Value As Double)
            upr = Value
        End Set
    End Property

    Public Property DepPrice() As Double
        Get
            Return dUPR
        End Get
        Set(ByVal Value As Double)
            dUPR = Value
        End Set
    End Property
    ''' <summary>
    ''' Input shown in TextQty at load. SelectContract overwrites it with the contract's own
    ''' balance, so AppliedQTY holds what was actually applied.
    ''' </summary>
    Public Property Quantity() As Double
        Get
            Return qty
        End Get
        Set(ByVal Value As Double)
            qty = Value
        End Set
    End Property

    Public Property ContractNumber() As Integer
        Get
            Return contract
        End Get
        Set(ByVal Value As Integer)
            contract = Value
        End Set
    End Property
    Public ReadOnly Property ContractSequence() As Integer
        Get
            Return _contractSeq
        End Get
    End Property
    ''' <summary>
    ''' Set from the chosen row's cm_cap. loadContracts also clears it when it lists a multi-line
    ''' booked contract by its re-read balance.
    ''' </summary>
    Public ReadOnly Property CapContract() As Boolean
        Get
            Return cap
        End Get
    End Property
    Public WriteOnly Property ItemLocation() As Long
        Set(ByVal Value As Long)
            _loc = Value
        End Set
    End Property
    Public WriteOnly Property isSalesTax() As Boolean
        Set(ByVal value As Boolean)
            _isTax = value
        End Set
    End Property
    Public WriteOnly Property ShowPrepays() As Boolean
        Set(ByVal Value As Boolean)
            prepay = Value
        End Set
    End Property
    Public WriteOnly Property ShowAllItems() As Boolean
        Set(ByVal Value As Boolean)
            showall = Value
        End Set
    End Property
    ''' <summary>
    ''' Writes straight into the text box rather than into a field.
    ''' </summary>
    Public WriteOnly Property TankContract() As String
        Set(ByVal Value As String)
            TextTankContract.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' Also set by checkMoneyDown. When it is True at selection, SelectContract takes the
    ''' money-down branch.
    ''' </summary>
    Public Property MoneyDownContract() As Boolean
        Get
            Return moneydown
        End Get
        Set(ByVal Value As Boolean)
            moneydown = Value
        End Set
    End Property
    Public ReadOnly Property MultiLine() As Boolean
        Get
            Return _isMultiLine
        End Get
    End Property
    ''' <summary>
    ''' The typed quantity times upr, rounded to 2 places and capped at the row's cm_amtbalance.
    ''' </summary>
    Public ReadOnly Property AppliedAMT() As Double
        Get
            Return _appliedAMT
        End Get
    End Property
    ''' <summary>
    ''' The typed quantity, capped at the row's cm_balance and rounded to 5 places.
    ''' </summary>
    Public ReadOnly Property AppliedQTY() As Double
        Get
            Return _appliedQTY
        End Get
    End Property
    Public ReadOnly Property SelectedAccount() As Long
        Get
            Return _selectedAccount
        End Get
    End Property
    Public Property TermCode() As String
        Get
            Return term
        End Get
        Set(ByVal Value As String)
            term = Value
        End Set
    End Property
    ''' <summary>
    ''' Must be set before Load. loadContracts calls Rows.Find on it with (contract, account) and
    ''' subtracts its qty and amt columns, so it needs that two-column primary key; a missing table
    ''' or key ends the whole load in the outer Catch.
    ''' </summary>
    Public Property UsedContracts() As DataTable
        Get
            Return _usedContractsTable
        End Get
        Set(ByVal Value As DataTable)
            _usedContractsTable = Value
        End Set
    End Property
    Public Property ItemDesc() As String
        Get
            Return _itemDesc
        End Get
        Set(ByVal Value As String)
            _itemDesc = Value
        End Set
    End Property
    ''' <summary>
    ''' Holds the grid's display text, Prepay or Booked, not the raw cm_type code.
    ''' </summary>
    Public ReadOnly Property ContractType() As String
        Get
            Return _type
        End Get
    End Property

    ''' <summary>
    ''' Unchecks the deposit box and returns Cancel. Fields already changed by checkMoneyDown, such
    ''' as upr, item, term and the flags, keep those values.
    ''' </summary>
    Private Sub ButtonNone_Click(sender As Object, e As EventArgs) Handles ButtonNone.Click
        Try

            CheckDeposit.Checked = False
            Me.DialogResult = Windows.Forms.DialogResult.Cancel

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub ButtonSelect_Click(sender As Object, e As EventArgs) Handles ButtonSelect.Click
        Try

            SelectContract()

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Shown only in tax mode. _overrideTax stops loadContracts from swapping in the tax item
    ''' again, and item goes back to the caller's value. EnforceContractItem is turned off in the
    ''' application settings, not just for this form.
    ''' </summary>
    Private Sub ButtonShowAll_Click(ByVal sender As System.Object, ByVal E As System.EventArgs) Handles ButtonShowAll.Click
        showall = True
        _overrideTax = True
        item = _oldItem
        My.Settings.EnforceContractItem = False
        ' Rows are added on top of those already in Data.Tables(0). In tax mode, a re-add that
        ' fails with a "constrained" error is skipped without a message.
        loadContracts()
        ButtonShowAll.Visible = False
    End Sub
    Private Sub DataGridContracts_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridContracts.CellDoubleClick
        Try

            SelectContract()

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub DataGridContracts_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridContracts.KeyDown
        Try

            If e.KeyCode = Keys.Enter Then
                SelectContract()
            End If

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Sets each grid row's desc cell to the item description followed by the item number in
    ''' brackets.
    ''' </summary>
    Private Sub GetItems()

        Try
            For Each r As DataGridViewRow In DataGridContracts.Rows
                r.Cells("desc").Value = Helpers.ItemDescription(r.Cells("cm_item").Value, 0) & " (" & r.Cells("cm_item").Value & ")"

            Next

        Catch ex As Exception
            ShowEx(ex, False, Nothing)

        End Try

    End Sub
    Private Sub DataGridContracts_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles DataGridContracts.DataBindingComplete
    End Sub
    ''' <summary>
    ''' Also fires during Load, but checkMoneyDown ignores it while _isLoading is True.
    ''' </summary>
    Private Sub DataGridContracts_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridContracts.SelectionChanged
        checkMoneyDown()
    End Sub
    Private Sub ContractChooser_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The deposit box is usable only when a DepositItem setting exists and the interface type
        ' isn't the one named here; And evaluates both sides.
        CheckDeposit.Enabled = My.Settings.DepositItem <> Nothing And My.Settings.InterfaceType <> "Agris 9"
        Try
            ' checkMoneyDown stays suppressed until the Finally block, which runs it once for
            ' whatever row is selected after the fill.
            _isLoading = True
            ' The Show All button is offered only in sales-tax mode.
            ButtonShowAll.Visible = _isTax
            LabelAccount.Text = acct
            LabelName.Text = cname
            'item desc no longer hardcoded
            LabelItem.Text = Helpers.ItemDescription(item, 0) & " (" & item & ")"
            oQty = qty
            oAmt = amt
            TextQty.Text = FormatNumber(qty, 2)
            TextAmt.Text = FormatNumber(amt, 2)

            loadContracts()
            ' Descending order on cm_acctType puts other accounts' rows (B) ahead of the dialog's
            ' own account (A).
            DataGridContracts.Sort(Me.DataGridContracts.Columns("cm_acctType"), System.ComponentModel.ListSortDirection.Descending)



            ' With nothing listed, the form closes without a contract being chosen.
            If Data.Tables(0).Rows.Count = 0 Then
                Me.Close()

            End If

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            _isLoading = False
            checkMoneyDown()
        End Try
    End Sub
    Private Sub LookupContract_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Try
            ' A nonzero preset contract number, when listed, is selected in the grid and chosen at
            ' once, which closes the dialog.
            If contract Then
                Dim matched As Boolean = False
                For Each r As DataGridViewRow In DataGridContracts.Rows
                    If r.Cells("cm_contract").Value = contract Then
                        r.Selected = True
                        matched = True
                    End If
                Next
                If matched Then SelectContract()
            End If
            ' Turning the only row's selection off and on raises SelectionChanged, so
            ' checkMoneyDown evaluates that row even if it was already selected.
            If DataGridContracts.RowCount = 1 Then
                DataGridContracts.Rows(0).Selected = False
                DataGridContracts.Rows(0).Selected = True
            End If

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub checkMoneyDown()
        Try


            ' Acts only once loading is done and exactly one grid row is selected.
            If _isLoading = False Then
                If DataGridContracts.SelectedRows.Count = 1 Then
                    ' Scans every source row with the selected contract number. Each match repeats
                    ' the test, so for a contract with several rows the last match decides the
                    ' final state.
                    For Each r As DataRow In dt
                        If r("cm_contract") = DataGridContracts.SelectedRows(0).Cells("cm_contract").Value Then
                            ' A present cm_mdpay replaces upr at once. The item follows only if
                            ' cm_mditem is also present, and the flags and the locked, checked
                            ' deposit box only if cm_mdterm is present too. A value equal to
                            ' Nothing counts as absent, like DBNull.
                            If IsDBNull(r("cm_mdpay")) = False AndAlso r("cm_mdpay") <> Nothing Then

                                upr = r("cm_mdpay")
                                If IsDBNull(r("cm_mditem")) = False AndAlso r("cm_mditem") <> Nothing Then
                                    item = r("cm_mditem")
                                    If IsDBNull(r("cm_mdterm")) = False AndAlso r("cm_mdterm") <> Nothing Then
                                        term = r("cm_mdterm")
                                        moneydown = True
                                        deposit = True
                                        CheckDeposit.Enabled = False
                                        CheckDeposit.Checked = True
                                    End If
                                End If
                            Else
                                ' Without cm_mdpay, the deposit box returns to its default enabled
                                ' state and both flags clear; upr and item are left as they are.
                                CheckDeposit.Checked = False
                                CheckDeposit.Enabled = My.Settings.DepositItem <> Nothing And My.Settings.InterfaceType <> "Agris 9"
                                moneydown = False
                                deposit = False
                            End If
                        End If
                    Next
                End If
            End If

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub
    Private Sub loadContracts()
        Try
            Dim found As Boolean = False
            Dim contractAdded As Boolean = False

            ' Tax mode looks for the configured tax item instead of the caller's item and turns
            ' Show All off, so the first pass considers that item's rows only. A blank ppTaxItem
            ' keeps the caller's item.
            If _isTax And Not _overrideTax Then
                _oldItem = item
                If Trim(My.Settings.ppTaxItem) <> "" Then
                    item = My.Settings.ppTaxItem
                    showall = False
                End If


            End If

            ' At most two passes. If tax mode meets no row for the item in the first pass, showall
            ' is set and the loop runs once more over every row.
            Do
                For Each r As data.contract_masterRow In dt.Rows

                    Dim showItem As Boolean = False
                    Dim showItemFL As Boolean = False
                    Dim ItemLocation As Integer
                    Dim item_master As New dataTableAdapters.item_masterTableAdapter
                    ' found records that a row for the item exists, not that it was listed.
                    If _isTax And Not showall Then
                        If r.cm_item <> item Then
                            Continue For
                        Else
                            found = True
                        End If
                    End If
                    Dim exists As Boolean
                    ' Both the row's item and the current item must exist, and ItemLocation then
                    ' comes from the current item, not the row's. Example: _loc 5 with cm_bloc 1
                    ' and cm_eloc 10 sets showItem.
                    If item_master.ItemExists(r.cm_item) = 1 AndAlso item_master.ItemExists(item) = 1 Then
                        ItemLocation = item_master.ItemFLC(item).Value
                        exists = True
                    Else
                        ItemLocation = 0
                        exists = False
                    End If
                    If exists Then
                        If _loc >= r.cm_bloc And _loc <= r.cm_eloc Then showItem = True
                        If ItemLocation >= r.cm_bflc And ItemLocation <= r.cm_eflc Then showItemFL = True
                    End If
                    ' This is only the first gate. A row passes with quantity or money left for
                    ' the same item (any item when EnforceContractItem is off), with any balance
                    ' under Show All, inside the item or location ranges, or as a multi-line
                    ' contract. It is added only if listContract is set further down.
                    If (r.cm_balance > 0 And (r.cm_item = item Or My.Settings.EnforceContractItem = False)) Or (r.cm_amtbalance > 0 And (r.cm_item = item Or My.Settings.EnforceContractItem = False)) Or ((showall) And (r.cm_amtbalance > 0 Or r.cm_balance > 0)) Or showItemFL Or showItem Or r.cm_multiLine = "Y" Then

                        ' Nothing when no use is recorded for this contract and account pair.
                        _rUC = _usedContractsTable.Rows.Find(New Object() {r.cm_contract, r.cm_account})

                        ' The new row is added only at the end, and only when listContract is
                        ' True.
                        Dim resx As DataRow = Data.Tables(0).NewRow

                        resx("cm_account") = r.cm_account
                        resx("cm_contract") = r.cm_contract
                        resx("cm_multiLine") = r.cm_multiLine
                        resx("cm_seq") = r.cm_seq


                        ' Only PP and BK are translated; any other type leaves cm_type unset.
                        Select Case r.cm_type
                            Case = "PP"
                                resx("cm_type") = "Prepay"
                            Case = "BK"
                                resx("cm_type") = "Booked"

                        End Select

                        If Not r.Iscm_createdNull Then resx("cm_created") = r.cm_created
                        If Not r.Iscm_activeNull Then resx("cm_active") = r.cm_active
                        If Not r.Iscm_expiresNull Then resx("cm_expires") = r.cm_expires
                        resx("cm_item") = r.cm_item
                        resx("cm_initial") = r.cm_initial
                        ' A multi-line contract takes its price for the current item from
                        ' MultiLineUPR when that returns a value, otherwise from the row's own
                        ' cm_upr. It is dropped unless some row of the same contract in the
                        ' account carries the current item.
                        If r.cm_multiLine = "Y" Then
                            Dim tableAdapter As New dataTableAdapters.contract_masterTableAdapter
                            ' This local dt shadows the field, so the table being looped is not
                            ' touched.
                            Dim dt As New data.contract_masterDataTable
                            If tableAdapter.MultiLineUPR(r.cm_contract, r.cm_account, item) IsNot Nothing Then
                                resx("cm_upr") = tableAdapter.MultiLineUPR(r.cm_contract, r.cm_account, item)
                            Else
                                resx("cm_upr") = r.cm_upr
                            End If

                            Dim itemexists As Boolean = False
                            tableAdapter.Fill_Account(dt, r.cm_account)
                            For Each zz As data.contract_masterRow In dt.Rows
                                If zz.cm_contract = r.cm_contract Then
                                    If zz.cm_item = item Then

                                        itemexists = True
                                        Exit For
                                    End If
                                End If
                            Next
                            If itemexists = False Then Continue For

                        Else
                            resx("cm_upr") = r.cm_upr
                        End If

                        ' A marks the dialog's own account and B any other account; Load sorts on
                        ' this.
                        If resx("cm_account") = acct Then
                            resx("cm_acctType") = "A"
                        Else
                            resx("cm_acctType") = "B"
                        End If
                        ' A prepay with no price, no quantity left and money left takes the
                        ' dialog's upr, so that SelectContract can turn the money into a quantity.
                        If r.cm_type = "PP" Then
                            If r.cm_upr = 0 And r.cm_balance <= 0 And r.cm_amtbalance > 0 Then
                                resx("cm_upr") = upr
                            End If
                        End If
                        ' Used amounts reduce the balances, floored at zero. Example: cm_balance
                        ' 100 with used qty 30 gives 70, and used qty 120 gives 0.
                        If Not IsNothing(_rUC) Then
                            resx("cm_balance") = r.cm_balance + (_rUC("qty") * -1)
                            resx("cm_amtbalance") = r.cm_amtbalance + (_rUC("amt") * -1)
                            If resx("cm_balance") < 0 Then resx("cm_balance") = 0
                            If resx("cm_amtbalance") < 0 Then resx("cm_amtbalance") = 0
                        Else
                            resx("cm_balance") = r.cm_balance
                            resx("cm_amtbalance") = r.cm_amtbalance
                        End If
                        If My.Settings.itemDescOnContracts Then
                            resx("cm_desc") = Helpers.ItemDescription(r.cm_item, 45)
                        Else
                            resx("cm_desc") = r.cm_desc.Trim
                        End If
                        resx("cm_cap") = r.cm_cap
                        If Not r.Iscm_mditemNull Then resx("cm_mditem") = r.cm_mditem
                        If Not r.Iscm_mdpayNull Then resx("cm_mdpay") = r.cm_mdpay
                        ' The term goes into column cm_mdtmcd, which SelectContract's money-down
                        ' branch reads.
                        If Not r.Iscm_mdtermNull Then resx("cm_mdtmcd") = r.cm_mdterm
                        ' listContract decides whether the row reaches the grid. It starts False, so a
                        ' contract that passes the gate above still stays hidden unless a later
                        ' check sets it.
                        Dim listContract As Boolean = False

                        Dim ContractZeroed As Boolean = False

                        ' Starts True when this row is for the current item; the inner loops can
                        ' also set it from other rows of the same contract.
                        Dim BookedItem As Boolean = (r.cm_item = item)
                        Dim CurrentBalance As Double = 0


                        ' With EnforceContractExp on, a booked multi-line contract gets this
                        ' second look only when its adjusted balance is zero and both dates are
                        ' present with the invoice date inside them.
                        If My.Settings.EnforceContractExp Then


                            If Not IsDBNull(resx("cm_active")) And Not IsDBNull(resx("cm_expires")) Then
                                ' The window is widened by a day on each side. A contract active
                                ' on day 10 and expiring on day 20 admits invoice dates from day 9
                                ' through day 21.
                                If CDate(resx("cm_active")).AddDays(-1) <= invdate And CDate(resx("cm_expires")).AddDays(1) >= invdate Then


                                    If (r.cm_type = "BK" And r.cm_multiLine = "Y") And resx("cm_balance") = 0 Then

                                        Dim tableAdapter As New dataTableAdapters.contract_masterTableAdapter
                                        Dim dt As New data.contract_masterDataTable
                                        tableAdapter.Fill_Account_Contract(dt, r.cm_account, r.cm_contract)

                                        ' ContractZeroed stays False, so this loop reads every row
                                        ' of the contract and CurrentBalance ends as the last
                                        ' nonzero cm_balance it meets.
                                        For Each zz As data.contract_masterRow In dt.Rows

                                            If ContractZeroed = False Then
                                                If zz.cm_balance <> 0 Then
                                                    CurrentBalance = zz.cm_balance
                                                End If
                                            End If

                                            If BookedItem = False Then
                                                If zz.cm_item = item Then
                                                    BookedItem = True
                                                End If
                                            End If
                                            If BookedItem And ContractZeroed Then Exit For
                                        Next

                                        ' Only a positive re-read balance counts, and the used
                                        ' quantity is subtracted from it again. If anything
                                        ' remains, the row is listed at once and the later checks
                                        ' are skipped.
                                        If CurrentBalance > 0 Then
                                            resx("cm_balance") = CurrentBalance

                                            If Not IsNothing(_rUC) Then
                                                resx("cm_balance") = CurrentBalance + (_rUC("qty") * -1)
                                                resx("cm_amtbalance") = r.cm_amtbalance + (_rUC("amt") * -1)
                                                If resx("cm_balance") < 0 Then resx("cm_balance") = 0
                                                If resx("cm_amtbalance") < 0 Then resx("cm_amtbalance") = 0
                                            Else
                                                resx("cm_balance") = CurrentBalance
                                                resx("cm_amtbalance") = r.cm_amtbalance
                                            End If

                                            If resx("cm_balance") > 0 Then


                                                ' cap is the form-level field, so CapContract reads
                                                ' False from here on even before a selection.
                                                cap = False

                                                listContract = True
                                                GoTo reallybottom

                                            End If
                                        End If
                                    End If

                                End If
                            End If

                        Else

                            ' Without EnforceContractExp, every booked multi-line contract is
                            ' re-read this way, whatever its balance or dates.
                            If (r.cm_type = "BK" And r.cm_multiLine = "Y") Then
                                Dim tableAdapter As New dataTableAdapters.contract_masterTableAdapter
                                Dim dt As New data.contract_masterDataTable
                                tableAdapter.Fill_Account_Contract(dt, r.cm_account, r.cm_contract)

                                For Each zz As data.contract_masterRow In dt.Rows

                                    If ContractZeroed = False Then
                                        If zz.cm_balance <> 0 Then
                                            CurrentBalance = zz.cm_balance
                                        End If
                                    End If

                                    If BookedItem = False Then
                                        If zz.cm_item = item Then
                                            BookedItem = True
                                        End If
                                    End If
                                    If BookedItem And ContractZeroed Then Exit For
                                Next
                                ' Same rule as the dated branch: the row is listed at once if a
                                ' positive re-read balance survives the used quantity.
                                If CurrentBalance > 0 Then
                                    resx("cm_balance") = CurrentBalance

                                    If Not IsNothing(_rUC) Then
                                        resx("cm_balance") = CurrentBalance + (_rUC("qty") * -1)
                                        resx("cm_amtbalance") = r.cm_amtbalance + (_rUC("amt") * -1)
                                        If resx("cm_balance") < 0 Then resx("cm_balance") = 0
                                        If resx("cm_amtbalance") < 0 Then resx("cm_amtbalance") = 0
                                    Else
                                        resx("cm_balance") = CurrentBalance
                                        resx("cm_amtbalance") = r.cm_amtbalance
                                    End If
                                    If resx("cm_balance") > 0 Then
                                        cap = False

                                        listContract = True
                                        GoTo reallybottom
                                    End If
                                End If
                            End If
                        End If

                        ' A single-line booked contract for the current item with any quantity or
                        ' money left is listed. With ShowPrepays on, so is any contract with a
                        ' positive balance, whatever its type.
                        If My.Settings.EnforceContractExp Then

                            If Not IsDBNull(resx("cm_active")) And Not IsDBNull(resx("cm_expires")) Then
                                ' Dates that are present but outside the window leave listContract
                                ' False. Rows missing either date fall to the Else and are judged
                                ' without a date check.
                                If CDate(resx("cm_active")).AddDays(-1) <= invdate And CDate(resx("cm_expires")).AddDays(1) >= invdate Then

                                    If r.cm_type = "BK" And r.cm_multiLine <> "Y" Then
                                        If BookedItem Then
                                            If resx("cm_balance") > 0 Or resx("cm_amtbalance") > 0 Then listContract = True
                                        End If
                                    End If
                                    If prepay Then
                                        If resx("cm_balance") > 0 Or resx("cm_amtbalance") > 0 Then listContract = True
                                    End If
                                End If
                            Else

                                If r.cm_type = "BK" And r.cm_multiLine <> "Y" Then
                                    If BookedItem Then
                                        If resx("cm_balance") > 0 Or resx("cm_amtbalance") > 0 Then listContract = True
                                    End If
                                End If
                                If prepay Then
                                    If resx("cm_balance") > 0 Or resx("cm_amtbalance") > 0 Then listContract = True
                                End If
                            End If
                        Else

                            If r.cm_type = "BK" And r.cm_multiLine <> "Y" Then
                                If BookedItem Then
                                    If resx("cm_balance") > 0 Or resx("cm_amtbalance") > 0 Then listContract = True
                                End If
                            End If
                            If prepay Then
                                If resx("cm_balance") > 0 Or resx("cm_amtbalance") > 0 Then listContract = True
                            End If
                        End If

' Both GoTo jumps land here with listContract True.
reallybottom:

                        ' A multi-line contract with no quantity left is never added, whatever
                        ' listContract says.
                        If r.cm_multiLine = "Y" And resx("cm_balance") <= 0 Then
                            listContract = False
                        Else

                            ' A failed add in tax mode whose message contains "constrained" skips
                            ' the row silently. Other failures are shown, except for multi-line
                            ' rows.
                            Try
                                If listContract Then Data.Tables(0).Rows.Add(resx)
                            Catch ex As Exception
                                If _isTax Then
                                    If ex.ToString.ToLower.Contains("constrained") Then

                                        Continue For
                                    End If
                                End If
                                If r.cm_multiLine <> "Y" Then
                                    ShowEx(ex, False, Nothing)
                                End If
                            End Try

                        End If

                    End If

                Next
                ' Retries only in tax mode when the first pass met no row for the item;
                ' contractAdded prevents a third pass.
                If _isTax And found = False And contractAdded = False Then
                    showall = True
                    contractAdded = True
                Else
                    Exit Do
                End If
            Loop

        Catch ex As Exception
            ' Any exception outside the add ends the whole load, and rows already added stay in
            ' the table.
            ShowEx(ex, False, Nothing)
        End Try
    End Sub
    Private Sub SelectContract()

        ' SelectedRows(0) throws when no row is selected; the Catch shows the error and the dialog
        ' stays open.
        Try


            ' The normal branch takes item and contract from the row and turns the row's balance
            ' into qty and amt.
            If moneydown = False Then
                item = DataGridContracts.SelectedRows(0).Cells("cm_item").Value
                contract = DataGridContracts.SelectedRows(0).Cells("cm_contract").Value
                If DataGridContracts.SelectedRows(0).Cells("cm_multiline").Value <> "Y" Then
                    _isMultiLine = False
                    ' A single-line row with no quantity left is priced through upr: amtbalance
                    ' 250 with upr 2.5 gives qty 100. With upr 0, the Double division gives
                    ' Infinity or NaN rather than an error.
                    If DataGridContracts.SelectedRows(0).Cells("cm_balance").Value = 0 Then
                        qty = DataGridContracts.SelectedRows(0).Cells("cm_amtbalance").Value / upr
                        amt = DataGridContracts.SelectedRows(0).Cells("cm_amtbalance").Value
                    Else
                        qty = DataGridContracts.SelectedRows(0).Cells("cm_balance").Value
                        amt = DataGridContracts.SelectedRows(0).Cells("cm_balance").Value * DataGridContracts.SelectedRows(0).Cells("cm_upr").Value
                    End If
                Else
                    ' Multi-line rows always use the quantity balance times the row price.
                    _isMultiLine = True
                    qty = DataGridContracts.SelectedRows(0).Cells("cm_balance").Value
                    amt = qty * DataGridContracts.SelectedRows(0).Cells("cm_upr").Value

                End If
                cap = DataGridContracts.SelectedRows(0).Cells("cm_cap").Value
                ' The deposit stays possible only on Booked contracts.
                If DataGridContracts.SelectedRows(0).Cells("cm_type").Value <> "Booked" Then CheckDeposit.Checked = False
                deposit = CheckDeposit.Checked

                ' upr is taken from the row only after the division above, which used the earlier
                ' value.
                upr = DataGridContracts.SelectedRows(0).Cells("cm_upr").Value
            Else
                ' The money-down branch keeps the deposit box locked on and reads the money-down
                ' columns. upr is set from the row first, so the division here uses the row price.
                CheckDeposit.Enabled = False
                CheckDeposit.Checked = True
                item = DataGridContracts.SelectedRows(0).Cells("cm_prditem").Value
                term = DataGridContracts.SelectedRows(0).Cells("cm_mdtmcd").Value
                dUPR = DataGridContracts.SelectedRows(0).Cells("cm_prdpay").Value
                upr = DataGridContracts.SelectedRows(0).Cells("cm_upr").Value
                contract = DataGridContracts.SelectedRows(0).Cells("cm_contract").Value
                If DataGridContracts.SelectedRows(0).Cells("cm_balance").Value = 0 Then
                    qty = DataGridContracts.SelectedRows(0).Cells("cm_amtbalance").Value / upr
                    amt = DataGridContracts.SelectedRows(0).Cells("cm_amtbalance").Value
                Else
                    qty = DataGridContracts.SelectedRows(0).Cells("cm_balance").Value
                    amt = DataGridContracts.SelectedRows(0).Cells("cm_balance").Value * DataGridContracts.SelectedRows(0).Cells("cm_upr").Value
                End If
                cap = DataGridContracts.SelectedRows(0).Cells("cm_cap").Value

            End If
            _type = DataGridContracts.SelectedRows(0).Cells("cm_type").Value
            _selectedAccount = DataGridContracts.SelectedRows(0).Cells("cm_account").Value
            _contractSeq = DataGridContracts.SelectedRows(0).Cells("cm_seq").Value
            Dim _action As String
            ' The action depends on the quantity balance and is forced to A in tax mode, but both
            ' cases below run the same steps.
            If DataGridContracts.SelectedRows(0).Cells("cm_balance").Value = 0 Then _action = "A" Else _action = "Q"
            If _isTax Then
                _action = "A"
            End If
            ' TextQty times upr, rounded to 2 places: 40 at 2.5 gives 100.00. TextQty must parse
            ' as a number, or CDbl throws into the Catch.
            Dim _appAmt As Double = FormatNumber(CDbl(TextQty.Text) * upr, 2)
            ' Uses the grid's desc text when present, otherwise looks up the item description.
            If Not IsDBNull(DataGridContracts.SelectedRows(0).Cells("desc").Value) Then
                _itemDesc = DataGridContracts.SelectedRows(0).Cells("desc").Value
            Else
                _itemDesc = Helpers.ItemDescription(item, 0)
            End If

            Select Case _action
                Case = "Q"
                    ' The text box value is compared numerically under late binding. Against a
                    ' balance of 100, 150 applies 100 and 40 applies 40; the amount is capped the
                    ' same way at cm_amtbalance.
                    If TextQty.Text > DataGridContracts.SelectedRows(0).Cells("cm_balance").Value Then
                        _appliedQTY = FormatNumber(DataGridContracts.SelectedRows(0).Cells("cm_balance").Value, 5)
                    Else
                        _appliedQTY = FormatNumber(TextQty.Text, 5)
                    End If
                    If _appAmt > DataGridContracts.SelectedRows(0).Cells("cm_amtbalance").Value Then
                        _appliedAMT = FormatNumber(DataGridContracts.SelectedRows(0).Cells("cm_amtbalance").Value, 2)
                    Else
                        _appliedAMT = _appAmt
                    End If
                Case = "A"
                    If TextQty.Text > DataGridContracts.SelectedRows(0).Cells("cm_balance").Value Then
                        _appliedQTY = FormatNumber(DataGridContracts.SelectedRows(0).Cells("cm_balance").Value, 5)
                    Else
                        _appliedQTY = FormatNumber(TextQty.Text, 5)
                    End If
                    If _appAmt > DataGridContracts.SelectedRows(0).Cells("cm_amtbalance").Value Then
                        _appliedAMT = FormatNumber(DataGridContracts.SelectedRows(0).Cells("cm_amtbalance").Value, 2)
                    Else
                        _appliedAMT = _appAmt
                    End If
            End Select


            ' Setting DialogResult closes the modal form and returns OK to the caller.
            Me.DialogResult = Windows.Forms.DialogResult.OK

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub
    Private Sub oldContracts()
    End Sub

End Class
