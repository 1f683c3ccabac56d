' Declares part of a Windows Forms form: labels, text and check boxes, a button and a combo box, a
' binding source, a typed data set and an account_master table adapter, plus form-level variables.
' The controls are declared WithEvents so that event handlers with Handles clauses can attach to
' them. The variables hold state shared by the form's methods: a DataRow, oCustomer and oTank
' objects, and integer, flag, date and string values.
Imports System.Data
Imports System.Data.DataTable
Imports System.Data.OleDb
Imports System.Math


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FuelCall
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents TextCellPhone As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents TextHomePhone As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents LabelARMemo As System.Windows.Forms.Label
    Friend WithEvents LabelCustomerType As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TextLong As System.Windows.Forms.TextBox
    Friend WithEvents TextLat As System.Windows.Forms.TextBox
    Friend WithEvents LabelBudgetTank As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents TextBillTo As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    ''' <summary>
    ''' TextPL is a Label despite its prefix, so it can only display text and never takes user
    ''' input.
    ''' </summary>
    Friend WithEvents TextPL As System.Windows.Forms.Label
    Friend WithEvents CheckLeak As System.Windows.Forms.CheckBox
    Friend WithEvents CheckRunOut As System.Windows.Forms.CheckBox
    Friend WithEvents CheckEmergency As System.Windows.Forms.CheckBox
    Friend WithEvents TextEmailCust As System.Windows.Forms.TextBox
    Friend WithEvents CheckEmailCust As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonEmergency As System.Windows.Forms.Button
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents LabelPrepayBalance As System.Windows.Forms.Label
    Friend WithEvents TextTaxCode As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents LabelContact As System.Windows.Forms.Label
    Friend WithEvents TextCallContact As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents TextTankMemo As System.Windows.Forms.TextBox
    Friend WithEvents LabelNextDD As System.Windows.Forms.Label
    Friend WithEvents LabelLastFillDate As System.Windows.Forms.Label
    Friend WithEvents TextLastFillDate As System.Windows.Forms.TextBox
    Friend WithEvents TextNextDD As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The binding source, typed data set and table adapter are WithEvents fields, so handlers can
    ''' also subscribe to their events.
    ''' </summary>
    Friend WithEvents Account_masterBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Data As BelmeNia.data
    Friend WithEvents Account_masterTableAdapter As BelmeNia.dataTableAdapters.account_masterTableAdapter
    Friend WithEvents ComboAccount As System.Windows.Forms.ComboBox
    Friend WithEvents TextBigComment As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label

    ''' <summary>
    ''' Dim at class level makes these fields Private to each form instance, and they start at their
    ''' defaults: r, acct, tank, type and computedFill as Nothing, fuel as 0 and isNew as False.
    ''' </summary>
    Dim r As DataRow
    Dim acct As oCustomer
    Dim tank As oTank
    Dim fuel As Integer
    Dim isNew As Boolean

    ''' <summary>
    ''' Until assigned, dRead holds Date.MinValue (midnight, 1 January of year 1), not Nothing.
    ''' </summary>
    Dim dRead As Date

    Dim type As String
    Dim computedFill As String

End Class
