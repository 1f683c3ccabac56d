Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.IO
Imports System.Drawing.Printing
Imports System.Threading
Imports System.Xml

''' <summary>
''' Wait window that restores the local database from one XML file per table in the ImportPath
''' folder. It closes itself once every table has been tried.
''' </summary>
Public Class AutoRestore
    ''' <summary>
    ''' Backup folder. The worker thread started in Load reads it; nothing else in this class does.
    ''' </summary>
    Dim path As String
    ''' <summary>
    ''' Must be set before the form loads, because Load starts the import straight away using this
    ''' value. If it is never set, path stays Nothing and String.Format turns it into an empty
    ''' string. Every file name then becomes a root path such as "/account_detail.xml" on the
    ''' current drive.
    ''' </summary>
    Public WriteOnly Property ImportPath() As String
        Set(ByVal value As String)
            ' Stores the folder exactly as given. Nothing here trims it, checks that it exists, or
            ' deals with a trailing separator. ImportData later joins it to each table name with a
            ' forward slash. A relative value such as "Backup" is therefore resolved against the
            ' process's current directory and gives "Backup/account_detail.xml".
            path = value
        End Set
    End Property

    ''' <summary>
    ''' The import runs on its own thread so this window can paint and show status text while the
    ''' tables are written.
    ''' </summary>
    Private Sub AutoRestore_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Guards only the label reset and the thread start. The restore itself runs after Load has
        ' returned, so none of its exceptions can come back through this handler.
        Try
            ' Clears the designer placeholder text "LabelStatus" before the first real message
            ' appears.
            LabelStatus.Text = Nothing
            System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False
            ' A thread created with default settings is a foreground thread, so the process stays
            ' alive until ImportData returns.
            Dim myThread As New Threading.Thread(AddressOf ImportData)
            ' Start returns at once, so Load completes and the window appears while the tables are
            ' written. The worker's first Invoke needs the window's handle, and that handle
            ' already exists by the time Load is raised.
            myThread.Start()
        Catch ex As Exception
            ' Only a failure to create or start the thread reaches this handler. Exceptions raised
            ' inside ImportData are caught by its own per-table blocks.
            ShowEx(ex, False, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' Restores one table per region, always in the order written here. The regions do not depend
    ''' on each other. A missing file skips that table, and an exception in one region is caught so
    ''' the next table is still attempted.
    ''' </summary>
    Private Sub ImportData()
        ' Invoke runs the lambda on the window's thread and blocks the worker until it has
        ' finished. Every later Invoke in this method works the same way, so each label change and
        ' each ShowEx call completes before the worker takes its next step.
        Me.Invoke(Sub() LabelStatus.Text = "Starting Import...")
        ' The reader, table and file name are reassigned at the start of every region, so nothing
        ' from an earlier table carries over.
        Dim myReader As XmlTextReader
        ' Declared as the base DataTable so that each region can assign its own typed table to
        ' this one variable and hand it to FixNulls and the adapter.
        Dim myTable As DataTable
        ' Holds the full path of the current table's file and nothing else. No Catch handler
        ' passes it on, so the file name is not among what ShowEx receives.
        Dim filename As String

#Region "Import account_detail"
        ' Each region has its own Try. An exception while reading, deleting or inserting ends only
        ' this region, and control moves on to the account_exempt file check.
        Try
            ' Example: with ImportPath set to "C:\Backup" this gives
            ' "C:\Backup/account_detail.xml", and Windows accepts the mixed separators. The file
            ' name must match the table name exactly, or the region is skipped.
            filename = String.Format("{0}/{1}.xml", path, "account_detail")
            ' No file means no change: the rows already in this table are left as they are.
            If File.Exists(filename) Then
                ' Created inside the File.Exists branch, so a table whose file is absent never
                ' gets an adapter.
                Dim adp As New dataTableAdapters.account_detailTableAdapter
                ' Opening the file here holds it open until Close below, which is why the delete
                ' comes after Close.
                myReader = New XmlTextReader(filename)
                ' In this With block only the XmlResolver assignment refers to the reader. The
                ' other lines name Me and myTable directly and would act the same outside it.
                With myReader
                    ' Stops the reader from fetching external DTDs or entities that the backup
                    ' file refers to.
                    .XmlResolver = Nothing
                    ' Set before the slow steps so the user sees which group is being processed.
                    ' Several related tables share one message.
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Customers...")
                    ' A new typed table for each file, so columns and rows from the previous
                    ' region never mix in.
                    myTable = New data.account_detailDataTable
                    ' Rows read from a plain XML file are marked as added. That is what makes
                    ' Update send them to the database as inserts.
                    myTable.ReadXml(myReader)
                    ' Runs after the file has been read and before Update, so it sees every row
                    ' from the file before any of them reach the database.
                    FixNulls(myTable)
                    ' The table is emptied only once the whole file has been read, so a file that
                    ' can't be read leaves the table's rows as they were. An insert that fails in
                    ' Update still leaves the table with only the rows sent before it.
                    adp.DeleteAll()
                    ' Sends only the pending changes, which here are the rows added by ReadXml.
                    adp.Update(myTable)
                End With
                ' The reader must be closed before File.Delete. While it is open it holds the
                ' file, and the delete would fail.
                adp.Dispose()
                myReader.Close()
                ' Reached only after Update has returned. A backup file still present after the
                ' run therefore means some step for that table threw, including the delete itself.
                File.Delete(filename)
            End If
        Catch ex2 As Exception
            ' The lambda captures the exception for ShowEx on the window's thread. Because Invoke
            ' waits for ShowEx to return, the next region does not begin until then. If the
            ' exception came after the status line, the label still shows "Importing Customers..."
            ' while the error is reported.
            Me.Invoke(Sub() ShowEx(ex2, False, Nothing))
        End Try
#End Region

#Region "Import account_exempt"
        ' Same steps as account_detail, in the same order, with the same consequences as noted
        ' there.
        Try
            ' With ImportPath "D:\Data" this gives "D:\Data/account_exempt.xml". The table name
            ' appears three times in a region: in this string, in the adapter type and in the
            ' table type. Here all three name account_exempt.
            filename = String.Format("{0}/{1}.xml", path, "account_exempt")
            ' File.Exists returns False instead of throwing when the path is invalid or the folder
            ' can't be read. Such a file is passed over with no message, exactly like one that is
            ' not there.
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.account_exemptTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    ' Shares "Importing Customers..." with the other account tables, so the label
                    ' does not change between them.
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Customers...")
                    myTable = New data.account_exemptDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            ' Reports the error and falls through to account_master. If account_exempt.xml was
            ' found, it is still in the folder, because File.Delete was not reached.
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import account_master"
        Try
            ' By the time this name is built, account_detail and account_exempt have each been
            ' restored, skipped or reported. A failure in this region does not undo either of
            ' them, because nothing in it touches their tables.
            filename = String.Format("{0}/{1}.xml", path, "account_master")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.account_masterTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    ' The label is set only inside the File.Exists branch. If neither
                    ' account_detail.xml nor account_exempt.xml exists, this is the first point
                    ' where "Importing Customers..." appears. If none of the three account files
                    ' exist, that text never appears at all.
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Customers...")
                    myTable = New data.account_masterDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import appliance_master"
        Try
            ' Runs whatever happened in the account regions, since each of those ended at its own
            ' Catch. Example: ImportPath "C:\Backup" gives "C:\Backup/appliance_master.xml".
            filename = String.Format("{0}/{1}.xml", path, "appliance_master")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.appliance_masterTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    ' If appliance_master.xml is absent, the label keeps the text set by the last
                    ' table that was found, such as "Importing Customers...". It stays that way
                    ' while the blend regions check for their files.
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Appliances...")
                    myTable = New data.appliance_masterDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import blend_detail"
        Try
            ' blend_detail.xml is checked before blend_master.xml, the same detail-then-master
            ' order as the account tables. The blend_detail rows are therefore written before
            ' blend_master is emptied and refilled.
            filename = String.Format("{0}/{1}.xml", path, "blend_detail")
            If File.Exists(filename) Then
                ' blend_detail and blend_master both show "Importing Blends...".
                Dim adp As New dataTableAdapters.blend_detailTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Blends...")
                    myTable = New data.blend_detailDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                ' The adapter is disposed before the reader is closed. The adapter works only with
                ' the database and not with the file, so this order does not affect the
                ' File.Delete that follows.
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import blend_master"
        Try
            ' Example: ImportPath "Backup" with the current directory "C:\App" refers to
            ' blend_master.xml inside "C:\App\Backup".
            filename = String.Format("{0}/{1}.xml", path, "blend_master")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.blend_masterTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    ' Uses the same text as blend_detail, so the screen gives no sign when the
                    ' worker moves from one blend table to the other.
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Blends...")
                    myTable = New data.blend_masterDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import bulk_tanks"
        Try
            ' Example: "C:\Backup/bulk_tanks.xml". The regions run one after another on a single
            ' thread, so this file is not opened until the blend_master region has finished,
            ' including any ShowEx call it made.
            filename = String.Format("{0}/{1}.xml", path, "bulk_tanks")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.bulk_tanksTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    ' Bulk tanks have their own message, separate from the tank_appliances and
                    ' tank_master messages near the end of the run.
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Bulk Tanks...")
                    myTable = New data.bulk_tanksDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import cod_codes"
        Try
            ' Example: ImportPath "E:\Restore" gives "E:\Restore/cod_codes.xml". A file that
            ' exists but is held open by another program passes this check and then throws when
            ' ReadXml reads from it. The Catch reports it, and because DeleteAll had not run,
            ' cod_codes keeps its rows.
            filename = String.Format("{0}/{1}.xml", path, "cod_codes")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.cod_codesTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    ' "Importing COD Codes..." appears only when cod_codes.xml was found.
                    ' Otherwise the label moves straight from the last found table's text to
                    ' company_info's, if that file exists.
                    Me.Invoke(Sub() LabelStatus.Text = "Importing COD Codes...")
                    myTable = New data.cod_codesDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import company_info"
        Try
            ' Example: ImportPath "C:\Backup" gives "C:\Backup/company_info.xml".
            filename = String.Format("{0}/{1}.xml", path, "company_info")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.company_infoTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Company Info...")
                    myTable = New data.company_infoDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    ' A file with a root element but no row elements reads into an empty table.
                    ' DeleteAll then still empties company_info, and Update has no added rows to
                    ' insert, so the table ends up with no rows.
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import contract_master"
        Try
            ' Example: "C:\Backup/contract_master.xml". The region behaves the same whether or not
            ' any earlier region reported an error.
            filename = String.Format("{0}/{1}.xml", path, "contract_master")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.contract_masterTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Contracts...")
                    myTable = New data.contract_masterDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    ' If DeleteAll throws, Update is never called. The rows read from the file
                    ' then exist only in myTable until the next region assigns a new table to that
                    ' variable.
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import crop_master"
        Try
            ' Example: "C:\Backup/crop_master.xml". Each region holds its own copy of these
            ' statements. A change to the step order made in one region applies to that table
            ' only.
            filename = String.Format("{0}/{1}.xml", path, "crop_master")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.crop_masterTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Crops...")
                    myTable = New data.crop_masterDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import discount_codes"
        Try
            ' Example: ImportPath "C:\Backup" gives "C:\Backup/discount_codes.xml". It is read
            ' before discount_lines.xml in the next region.
            filename = String.Format("{0}/{1}.xml", path, "discount_codes")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.discount_codesTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    ' "Importing Discounts..." is first set here when discount_codes.xml exists.
                    ' If only discount_lines.xml exists, the next region sets the same text
                    ' instead.
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Discounts...")
                    myTable = New data.discount_codesDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import discount_lines"
        Try
            ' Example: "C:\Backup/discount_lines.xml". Whether discount_codes succeeded or not has
            ' no effect on whether this table is emptied and refilled.
            filename = String.Format("{0}/{1}.xml", path, "discount_lines")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.discount_linesTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    ' Shares "Importing Discounts..." with discount_codes.
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Discounts...")
                    myTable = New data.discount_linesDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                ' Once a run has deleted this file, a second run finds nothing for discount_lines
                ' and leaves the table as the first run left it. Running the restore twice
                ' therefore does not apply the same file twice.
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import farm_master"
        Try
            ' Example: "C:\Backup/farm_master.xml". As in every region, the Try covers the
            ' File.Exists call, so an exception from the existence check itself is also reported
            ' and the run continues.
            filename = String.Format("{0}/{1}.xml", path, "farm_master")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.farm_masterTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    ' Farms have their own message. The field tables that follow switch the label
                    ' to "Importing Fields...".
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Farms...")
                    myTable = New data.farm_masterDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import field_crops"
        Try
            ' field_crops.xml, field_images.xml and field_master.xml are restored in that order,
            ' each through its own adapter and its own Try.
            filename = String.Format("{0}/{1}.xml", path, "field_crops")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.field_cropsTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    ' field_crops, field_images and field_master all show "Importing Fields...".
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Fields...")
                    myTable = New data.field_cropsDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import field_images"
        Try
            filename = String.Format("{0}/{1}.xml", path, "field_images")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.field_imagesTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Fields...")
                    myTable = New data.field_imagesDataTable
                    ' The whole file is loaded into myTable before DeleteAll runs, so the table's
                    ' full contents are held in memory between ReadXml and Update.
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import field_master"
        Try
            ' Example: "C:\Backup/field_master.xml". The master table of the group is restored
            ' after field_crops and field_images, the same detail-before-master order used for the
            ' other groups.
            filename = String.Format("{0}/{1}.xml", path, "field_master")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.field_masterTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Fields...")
                    myTable = New data.field_masterDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import final_factor"
        Try
            ' Example: "C:\Backup/final_factor.xml". This is the only table shown with the
            ' "Importing Final Factor Data..." message.
            filename = String.Format("{0}/{1}.xml", path, "final_factor")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.final_factorTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    ' Set just before ReadXml. If that call fails, this text stays on screen while
                    ' ShowEx reports the error.
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Final Factor Data...")
                    myTable = New data.final_factorDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import formula_derived"
        Try
            ' formula_derived is the first of the three formula tables. If its file exists,
            ' "Importing Formulas..." appears here and does not change until fuel_calls or a later
            ' found table replaces it.
            filename = String.Format("{0}/{1}.xml", path, "formula_derived")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.formula_derivedTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Formulas...")
                    myTable = New data.formula_derivedDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import formula_detail"
        Try
            filename = String.Format("{0}/{1}.xml", path, "formula_detail")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.formula_detailTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    ' formula_derived, formula_detail and formula_master all show "Importing
                    ' Formulas...".
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Formulas...")
                    myTable = New data.formula_detailDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import formula_master"
        Try
            ' By this point formula_derived and formula_detail have been restored or skipped. For
            ' the moment between their updates and this one, the database holds their backup rows
            ' alongside the formula_master rows from before the run.
            filename = String.Format("{0}/{1}.xml", path, "formula_master")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.formula_masterTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Formulas...")
                    myTable = New data.formula_masterDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import fuel_calls"
        Try
            ' Example: "C:\Backup/fuel_calls.xml". It is read before fuel_truck.xml, which shows
            ' the same status text.
            filename = String.Format("{0}/{1}.xml", path, "fuel_calls")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.fuel_callsTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Fuel Calls...")
                    myTable = New data.fuel_callsDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import fuel_truck"
        Try
            filename = String.Format("{0}/{1}.xml", path, "fuel_truck")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.fuel_truckTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    ' fuel_truck reuses the "Importing Fuel Calls..." message from fuel_calls.
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Fuel Calls...")
                    myTable = New data.fuel_truckDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import inventory_blends"
        Try
            ' inventory_blends is restored before inventory_balance. This is the one place where
            ' the regions do not follow the alphabetical order of the table names.
            filename = String.Format("{0}/{1}.xml", path, "inventory_blends")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.inventory_blendsTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    ' This message is used by inventory_blends alone. The two inventory tables
                    ' after it share "Importing Inventory...".
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Inventory Blends...")
                    myTable = New data.inventory_blendsDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import inventory_balance"
        Try
            ' Example: "C:\Backup/inventory_balance.xml". A failure here leaves inventory_blends
            ' as its own region left it, because the two regions share no state beyond the reused
            ' variables.
            filename = String.Format("{0}/{1}.xml", path, "inventory_balance")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.inventory_balanceTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Inventory...")
                    myTable = New data.inventory_balanceDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import inventory_received"
        Try
            ' Example: "C:\Backup/inventory_received.xml". It is the last of the three inventory
            ' files to be checked.
            filename = String.Format("{0}/{1}.xml", path, "inventory_received")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.inventory_receivedTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    ' inventory_balance and inventory_received both show "Importing Inventory...".
                    ' inventory_blends has its own message.
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Inventory...")
                    myTable = New data.inventory_receivedDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import invoice_detail"
        Try
            filename = String.Format("{0}/{1}.xml", path, "invoice_detail")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.invoice_detailTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    ' invoice_detail, invoice_header and invoice_splits all show "Importing
                    ' Invoices...".
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Invoices...")
                    myTable = New data.invoice_detailDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import invoice_header"
        Try
            ' The header file is read after invoice_detail has been written. Until this region's
            ' Update finishes, the invoice_detail rows from the backup sit alongside the
            ' invoice_header rows that were there before the run.
            filename = String.Format("{0}/{1}.xml", path, "invoice_header")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.invoice_headerTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Invoices...")
                    myTable = New data.invoice_headerDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import invoice_splits"
        Try
            ' Example: "C:\Backup/invoice_splits.xml". It is the third and last table shown with
            ' "Importing Invoices...".
            filename = String.Format("{0}/{1}.xml", path, "invoice_splits")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.invoice_splitsTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Invoices...")
                    myTable = New data.invoice_splitsDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    ' Update sends only rows whose state is Added. ReadXml gives every row that
                    ' state, so each row in invoice_splits.xml becomes one insert.
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import item_balance"
        Try
            filename = String.Format("{0}/{1}.xml", path, "item_balance")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.item_balanceTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    ' item_balance, item_hazard, item_master and item_source all show "Importing
                    ' Items...".
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Items...")
                    myTable = New data.item_balanceDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import item_hazard"
        Try
            ' Example: "C:\Backup/item_hazard.xml". It is the second of the four item tables, all
            ' shown with one message.
            filename = String.Format("{0}/{1}.xml", path, "item_hazard")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.item_hazardTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Items...")
                    myTable = New data.item_hazardDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import item_master"
        Try
            ' Example: "C:\Backup/item_master.xml". item_balance and item_hazard have already been
            ' handled, and item_source follows.
            filename = String.Format("{0}/{1}.xml", path, "item_master")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.item_masterTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Items...")
                    myTable = New data.item_masterDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import item_source"
        Try
            ' item_source is the last of the item group. If none of the four item files exist,
            ' "Importing Items..." never appears.
            filename = String.Format("{0}/{1}.xml", path, "item_source")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.item_sourceTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Items...")
                    myTable = New data.item_sourceDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import machines"
        Try
            ' Example: "C:\Backup/machines.xml". This is the only region whose table name has no
            ' underscore, and the file name has to match it just the same.
            filename = String.Format("{0}/{1}.xml", path, "machines")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.machinesTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    ' "Importing Machines..." belongs to this table alone. It is replaced by
                    ' "Importing Manure..." if either manure file is found next.
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Machines...")
                    myTable = New data.machinesDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import manure_detail"
        Try
            ' Example: "C:\Backup/manure_detail.xml". The detail file is handled before
            ' manure_master.xml, in line with the other detail-then-master pairs.
            filename = String.Format("{0}/{1}.xml", path, "manure_detail")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.manure_detailTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Manure...")
                    myTable = New data.manure_detailDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import manure_master"
        Try
            ' Example: "C:\Backup/manure_master.xml". The label text is the same as for
            ' manure_detail, so the switch between the two tables is not visible.
            filename = String.Format("{0}/{1}.xml", path, "manure_master")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.manure_masterTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Manure...")
                    myTable = New data.manure_masterDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import operators"
        Try
            ' Example: "C:\Backup/operators.xml". Like every other region, it starts only after
            ' the previous region's Invoke calls have returned.
            filename = String.Format("{0}/{1}.xml", path, "operators")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.operatorsTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Operators...")
                    myTable = New data.operatorsDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import pay_types"
        Try
            ' Example: "C:\Backup/pay_types.xml".
            filename = String.Format("{0}/{1}.xml", path, "pay_types")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.pay_typesTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    ' "Importing Pay Types..." appears only if pay_types.xml exists. Otherwise
                    ' "Importing Operators..." or an earlier text stays up until a later file is
                    ' found.
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Pay Types...")
                    myTable = New data.pay_typesDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import plan_detail"
        Try
            ' Example: "C:\Backup/plan_detail.xml". It is the first of two tables shown with
            ' "Importing Plans...".
            filename = String.Format("{0}/{1}.xml", path, "plan_detail")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.plan_detailTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Plans...")
                    myTable = New data.plan_detailDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import plan_master"
        Try
            ' Example: "C:\Backup/plan_master.xml". After plan_detail, this is the second and last
            ' plan table.
            filename = String.Format("{0}/{1}.xml", path, "plan_master")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.plan_masterTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Plans...")
                    myTable = New data.plan_masterDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import plevel_item"
        Try
            ' Example: "C:\Backup/plevel_item.xml". plevel_item, plevel_master and price_codes all
            ' display "Importing Price Levels...", with ppe_master between the second and third.
            filename = String.Format("{0}/{1}.xml", path, "plevel_item")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.plevel_itemTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Price Levels...")
                    myTable = New data.plevel_itemDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import plevel_master"
        Try
            filename = String.Format("{0}/{1}.xml", path, "plevel_master")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.plevel_masterTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Price Levels...")
                    myTable = New data.plevel_masterDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import ppe_master"
        Try
            ' Example: "C:\Backup/ppe_master.xml". Its "Importing PPE Data..." message interrupts
            ' the run of "Importing Price Levels..." messages, which resumes at price_codes.
            filename = String.Format("{0}/{1}.xml", path, "ppe_master")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.ppe_masterTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    Me.Invoke(Sub() LabelStatus.Text = "Importing PPE Data...")
                    myTable = New data.ppe_masterDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import price_codes"
        Try
            filename = String.Format("{0}/{1}.xml", path, "price_codes")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.price_codesTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    ' price_codes shares "Importing Price Levels..." with the plevel tables.
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Price Levels...")
                    myTable = New data.price_codesDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import soil_tests"
        Try
            ' Example: "C:\Backup/soil_tests.xml".
            filename = String.Format("{0}/{1}.xml", path, "soil_tests")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.soil_testsTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    ' This text is seen only while soil_tests is being read, emptied and refilled.
                    ' The splits regions that follow set their own text once a splits file is
                    ' found.
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Soil Tests...")
                    myTable = New data.soil_testsDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import splits_detail"
        Try
            ' Example: "C:\Backup/splits_detail.xml". It is read before splits_master.xml, and
            ' both are shown as "Importing Splits...".
            filename = String.Format("{0}/{1}.xml", path, "splits_detail")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.splits_detailTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Splits...")
                    myTable = New data.splits_detailDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import splits_master"
        Try
            ' Example: "C:\Backup/splits_master.xml". A failure here leaves splits_detail holding
            ' its restored rows, because the two regions are independent.
            filename = String.Format("{0}/{1}.xml", path, "splits_master")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.splits_masterTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Splits...")
                    myTable = New data.splits_masterDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import starter_master"
        Try
            ' Example: "C:\Backup/starter_master.xml".
            filename = String.Format("{0}/{1}.xml", path, "starter_master")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.starter_masterTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Starters...")
                    myTable = New data.starter_masterDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import state_master"
        Try
            ' Example: "C:\Backup/state_master.xml". It is checked before statement_cycles.xml,
            ' which shares the "state" prefix but is a separate file and table.
            filename = String.Format("{0}/{1}.xml", path, "state_master")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.state_masterTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    Me.Invoke(Sub() LabelStatus.Text = "Importing States...")
                    myTable = New data.state_masterDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import statement_cycles"
        Try
            ' Example: "C:\Backup/statement_cycles.xml".
            filename = String.Format("{0}/{1}.xml", path, "statement_cycles")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.statement_cyclesTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Statement Cycles...")
                    myTable = New data.statement_cyclesDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import tank_appliances"
        Try
            ' Example: "C:\Backup/tank_appliances.xml". It is read before tank_master.xml even
            ' though each has its own status text.
            filename = String.Format("{0}/{1}.xml", path, "tank_appliances")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.tank_appliancesTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Tank Appliances...")
                    myTable = New data.tank_appliancesDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import tank_master"
        Try
            ' Example: "C:\Backup/tank_master.xml". "Importing Tanks..." is used only here and is
            ' separate from the earlier "Importing Bulk Tanks...".
            filename = String.Format("{0}/{1}.xml", path, "tank_master")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.tank_masterTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Tanks...")
                    myTable = New data.tank_masterDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import tax_codes"
        Try
            ' Example: "C:\Backup/tax_codes.xml". tax_codes, term_codes, tran_codes and tran_types
            ' each have their own status message.
            filename = String.Format("{0}/{1}.xml", path, "tax_codes")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.tax_codesTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Tax Codes...")
                    myTable = New data.tax_codesDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import term_codes"
        Try
            ' Example: "C:\Backup/term_codes.xml".
            filename = String.Format("{0}/{1}.xml", path, "term_codes")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.term_codesTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Term Codes...")
                    myTable = New data.term_codesDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import tran_codes"
        Try
            ' Example: "C:\Backup/tran_codes.xml". It is read just before tran_types.xml.
            filename = String.Format("{0}/{1}.xml", path, "tran_codes")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.tran_codesTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Tran Codes...")
                    myTable = New data.tran_codesDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import tran_types"
        Try
            ' Example: "C:\Backup/tran_types.xml".
            filename = String.Format("{0}/{1}.xml", path, "tran_types")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.tran_typesTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Tran Types...")
                    myTable = New data.tran_typesDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import truck_inspection"
        Try
            ' Example: "C:\Backup/truck_inspection.xml".
            filename = String.Format("{0}/{1}.xml", path, "truck_inspection")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.truck_inspectionTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Truck Inspections...")
                    myTable = New data.truck_inspectionDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import unit_conversion"
        Try
            ' Example: "C:\Backup/unit_conversion.xml". It is restored before unit_master, shown
            ' with a different message.
            filename = String.Format("{0}/{1}.xml", path, "unit_conversion")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.unit_conversionTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Unit Conversions...")
                    myTable = New data.unit_conversionDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import unit_master"
        Try
            ' Example: "C:\Backup/unit_master.xml".
            filename = String.Format("{0}/{1}.xml", path, "unit_master")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.unit_masterTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Unit of Measures...")
                    myTable = New data.unit_masterDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region

#Region "Import vehicle_inspection"
        Try
            filename = String.Format("{0}/{1}.xml", path, "vehicle_inspection")
            If File.Exists(filename) Then
                Dim adp As New dataTableAdapters.truck_inspectionTableAdapter
                myReader = New XmlTextReader(filename)
                With myReader
                    .XmlResolver = Nothing
                    ' When vehicle_inspection.xml exists, this is the last status text of the run.
                    ' After this region the label is cleared and the window closes.
                    Me.Invoke(Sub() LabelStatus.Text = "Importing Vehicle Inspections...")
                    myTable = New data.truck_inspectionDataTable
                    myTable.ReadXml(myReader)
                    FixNulls(myTable)
                    adp.DeleteAll()
                    adp.Update(myTable)
                End With
                adp.Dispose()
                myReader.Close()
                File.Delete(filename)
            End If
        Catch ex As Exception
            ' This is the final Catch. After it the worker only clears the label and closes the
            ' window, so an error reported here is the last message shown before the window goes.
            Me.Invoke(Sub() ShowEx(ex, False, Nothing))
        End Try
#End Region
        ' Clears the last table's message so it does not stay on screen while the window closes.
        Me.Invoke(Sub() LabelStatus.Text = Nothing)
        ' Runs after every region, however many tables were restored, skipped or failed. Any files
        ' that remain in the folder are those of the tables that did not complete.
        Me.Invoke(Sub() Me.Close())

    End Sub

End Class
