' Declares the fields a Windows Forms form uses for its controls: text boxes, labels, buttons, a
' check box, a tab page, a serial port and data grid columns, plus one private string. Each
' control field is Friend and WithEvents, so code in the same assembly can reach it, and methods
' with Handles clauses bind to its events. Every field stays Nothing until an instance is assigned
' to it.
Imports System.IO.Ports
Imports System.Drawing.Printing
Imports System.Data.Odbc

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class InventoryMaintenance
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TextRecentEOD As System.Windows.Forms.TextBox
    Friend WithEvents TextUnloadedEOD As System.Windows.Forms.TextBox
    Friend WithEvents TextReceivedEOD As System.Windows.Forms.TextBox
    Friend WithEvents TextDeliveriesEOD As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TextQtyIR2 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A button does nothing by itself; a click only runs code when a handler is bound to this
    ''' field's Click event.
    ''' </summary>
    Friend WithEvents ButtonUnload As System.Windows.Forms.Button
    Friend WithEvents TextBalanceIR As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents CheckPrintNS As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonLCConnect As System.Windows.Forms.Button
    Friend WithEvents ButtonDeleteEOD As System.Windows.Forms.Button
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TextBOLComment2 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents TextBOLComment1 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents ButtonSaveComments As System.Windows.Forms.Button
    Friend WithEvents Label23 As System.Windows.Forms.Label
    ''' <summary>
    ''' Because the port is declared WithEvents, assigning a new port to this field detaches
    ''' Handles-bound handlers from the old port and attaches them to the new one; declaring the
    ''' field opens no connection.
    ''' </summary>
    Friend WithEvents SerialPort As System.IO.Ports.SerialPort
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Typed as a check box column, as is DataGridViewTextBoxColumn7 below, so these cells hold
    ''' check box values rather than text despite the field names.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ie_item As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ie_previous As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Computed As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Actual As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ir_seq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ir_item As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ir_balance As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' The only field that is not a control; it is not WithEvents and is Nothing until code in the
    ''' class assigns it.
    ''' </summary>
    Private _caller As String

End Class
