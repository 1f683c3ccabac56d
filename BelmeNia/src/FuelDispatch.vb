' Declares the menu items, button, data tables and columns, and grid columns of a Windows Forms
' window, plus private state for loading, row dragging, sending and filtering. Because the class
' is Partial, every part of the same class shares these fields and may read or set them. Three
' OleDb adapter and table pairs hold data apart from the other tables declared here.
Imports MySql.Data.MySqlClient
Imports System.Math
Imports System.Data.OleDb
Imports System.Data.SqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FuelDispatch
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods in this class attach to these objects' events through Handles
    ''' clauses, and reassigning the field moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents MapRouteToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DriverStartsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UploadMapsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A DataColumn can belong to only one DataTable at a time, so placing a column in another
    ''' table needs a new instance.
    ''' </summary>
    Friend WithEvents DataColumn72 As System.Data.DataColumn
    Friend WithEvents DataColumn73 As System.Data.DataColumn
    Friend WithEvents DataColumn74 As System.Data.DataColumn
    Friend WithEvents ButtonFilterGroup As System.Windows.Forms.Button
    Friend WithEvents energyDrivers As System.Data.DataTable
    Friend WithEvents DataColumn75 As System.Data.DataColumn
    Friend WithEvents DataColumn76 As System.Data.DataColumn
    Friend WithEvents DataColumn77 As System.Data.DataColumn
    Friend WithEvents DataColumn78 As System.Data.DataColumn
    Friend WithEvents Customers As System.Data.DataTable
    Friend WithEvents DataColumn79 As System.Data.DataColumn
    Friend WithEvents DataColumn80 As System.Data.DataColumn
    Friend WithEvents DataColumn81 As System.Data.DataColumn
    Friend WithEvents CNO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ANAME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Contact As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents billto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DAD1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DCITY As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DSTATE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents COD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents over90 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TKDD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SEQ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BALANCE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DELV As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DRVR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ROUTE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CALLDATE As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The brackets let the reserved word TYPE serve as a field name; other code also needs the
    ''' brackets unless it reaches the field through a qualifier such as Me.
    ''' </summary>
    Friend WithEvents [TYPE] As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NXDD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CFDT2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PFULL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LastFill As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ctctno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ctprtp As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Check box cells may hold Nothing or DBNull as well as True or False, so code that reads them
    ''' must allow for all of these values.
    ''' </summary>
    Friend WithEvents FILL As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents QTY As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents leak As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents runout As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents SCHD As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents SSEQ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents STRUCK As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SDATE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents STATUS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LAT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MODIFIED As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents CFTD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DATEPK As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OCMT1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TownShip As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents County As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ctptyp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bigComment As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' The adapters and tables pair up by name. Fill loads query rows into a table, and Update
    ''' writes added, changed and deleted rows back only through whichever insert, update and delete
    ''' commands the adapter has set.
    ''' </summary>
    Private daFT As OleDbDataAdapter
    Private dtFT As DataTable
    Private daFU As OleDbDataAdapter
    Private dtFU As DataTable
    Private daDT As OleDbDataAdapter
    Private dtDT As DataTable
    ''' <summary>
    ''' Boolean fields start as False, so IsLoaded, ticketsToSend and isBusy stay off until code
    ''' sets them.
    ''' </summary>
    Private IsLoaded As Boolean
    Private dragBoxFromMouseDown As Rectangle
    ''' <summary>
    ''' Integer fields start at 0, which is also the first row index, so a zero here cannot show
    ''' whether a real row was recorded.
    ''' </summary>
    Private rowIndexFromMouseDown As Integer
    Private rowIndexOfItemUnderMouseToDrop As Integer
    Private ticketsToSend As Boolean
    Private isBusy As Boolean
    ''' <summary>
    ''' String fields start as Nothing, not as an empty string, so any test or concatenation on
    ''' these filters must allow for Nothing.
    ''' </summary>
    Private filterGroup As String
    Private tankFilterGroup As String

End Class
