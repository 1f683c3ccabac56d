' Lists, adds, deletes and opens map files that are stored as binary rows in u7drvmaps for one
' driver number, which the caller sets through DriverNum. Each database step opens the shared conn
' only if it is not already open, and closes it in its Finally block. Adding and deleting both end
' by calling GetFileList, so the list view matches the table. The list view's first column holds
' dmseq and its second holds dmfname, and the open, delete and double-click handlers read these
' two columns to address a row. Opening a map has a stored procedure write the blob to a server
' path, fetches it by ftp into the maps folder and then launches it.
Imports System.IO
Imports System.Data.OleDb
Public Class DriverDeliveryMaps

    ''' <summary>
    ''' Set only through DriverNum and used as the filter in every query; it stays 0 if the property
    ''' is never set.
    ''' </summary>
    Private _driverNum As Integer
    Private conn As oConn = New oConn
    ''' <summary>
    ''' GetFile waits for the downloaded file in this folder, which is the same folder the ftp
    ''' script's lcd line points to.
    ''' </summary>
    Private outpath As String = String.Format("{0}\maps", My.Application.Info.DirectoryPath)

    Private Sub ButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click

        Dim fd As New OpenFileDialog()

        With fd
            .Multiselect = False
            If .ShowDialog() = Windows.Forms.DialogResult.OK And .FileName <> Nothing Then
                AddFile(.FileName)
            End If
        End With

    End Sub

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click

        Close()

    End Sub
    Private Sub ButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDelete.Click

        ' Exactly one item must be selected; the focused item's first column gives the dmseq of
        ' the row to delete.
        If ListViewMaps.SelectedItems.Count = 1 Then
            Dim sequence As Integer = CInt(ListViewMaps.FocusedItem.SubItems(0).Text)
            DeleteFile(sequence)
        End If
    End Sub

    Private Sub ButtonOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOpen.Click
        If ListViewMaps.SelectedIndices.Count = 1 Then
            Dim filename As String = ListViewMaps.FocusedItem.SubItems(1).Text
            Dim sequence As Integer = CInt(ListViewMaps.FocusedItem.SubItems(0).Text)
            GetFile(filename, sequence)
        End If
    End Sub

    Private Sub DriverMaps_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The list loads here, so DriverNum has to be set before the form is shown.
        Text = String.Format("Driver {0} Maps", _driverNum)
        GetFileList()

    End Sub

    Private Sub ListViewMaps_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewMaps.DoubleClick
        If ListViewMaps.SelectedIndices.Count = 1 Then
            Dim filename As String = ListViewMaps.FocusedItem.SubItems(1).Text
            Dim sequence As Integer = CInt(ListViewMaps.FocusedItem.SubItems(0).Text)
            GetFile(filename, sequence)
        End If
    End Sub

    Private Sub ListViewMaps_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListViewMaps.DragDrop

        Try
            Dim item As New ListViewItem
            Dim files() As String
            ' FileDrop yields an array of paths, and only the first is stored, so dropping several
            ' files adds one; data that is not a file fails inside the Try and is reported by
            ' ShowEx.
            files = e.Data.GetData(DataFormats.FileDrop)
            AddFile(files(0))

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try

    End Sub

    Private Sub ListViewMaps_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListViewMaps.DragEnter

        ' Copy is accepted for any dragged data, and unusable drops are caught in DragDrop.
        e.Effect = DragDropEffects.Copy

    End Sub

    Private Sub AddFile(ByVal filename As String)
        Try
            If Not conn.IsOpen Then conn.Open()

            ' When the path begins with "~", the file is renamed on disk without that first
            ' character, and filename follows the new name so that the read below finds it.
            If filename.StartsWith("~") Then
                My.Computer.FileSystem.RenameFile(filename, filename.Substring(1, filename.Length - 1))
                filename = filename.Substring(1, filename.Length - 1)
            End If

            ' The next sequence is the driver's highest dmseq plus one; for example, existing 1, 2
            ' and 5 give 6. Max returns NULL when the driver has no rows, which gives 1.
            Dim Sql As String = String.Format("select max(dmseq) from u7drvmaps where dmdrvr = {0}", _driverNum)
            Dim cmd As OleDbCommand
            Dim x As Integer
            cmd = New OleDbCommand(Sql, conn.Connection)
            If Not IsDBNull(cmd.ExecuteScalar()) Then
                x = cmd.ExecuteScalar() + 1
            Else
                x = 1
            End If
            Dim fi As FileInfo
            Dim size As Integer
            Dim newstring As String
            fi = New FileInfo(filename)
            size = fi.Length
            ' Only the stored name is changed; for example, "C:\My Maps\a b.pdf" is saved as
            ' "a_b.pdf", while the bytes are still read from the original path.
            newstring = filename.Replace(" ", "_")
            If newstring.StartsWith("~") Then newstring = newstring.Replace("~", "")

            Sql = "insert into u7drvmaps (DMDRVR,DMSEQ,DMFNAME,DMFILE) Values(?,?,?,?)"

            cmd = New OleDbCommand(Sql, conn.Connection)

            ' OleDb parameters bind by position to the ? marks, so the order of these Add calls
            ' has to match the column list.
            cmd.Parameters.Add("DMDRVR", OleDb.OleDbType.Integer).Value = _driverNum
            cmd.Parameters.Add("DMSEQ", OleDbType.Integer).Value = x
            cmd.Parameters.Add("DMFNAME", OleDbType.Char, 60).Value = Path.GetFileName(newstring)
            ' The blob parameter is sized at 10485760 bytes, and the whole file is read into
            ' memory at once.
            cmd.Parameters.Add("DMFILE", OleDbType.VarBinary, 10485760).Value = File.ReadAllBytes(filename)
            cmd.Prepare()
            cmd.ExecuteNonQuery()

            GetFileList()

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            conn.Close()
        End Try
    End Sub

    Private Sub DeleteFile(ByVal sequence As Integer)
        Try
            If Not conn.IsOpen Then conn.Open()

            ' The sequence comes from the list column, and together with the driver number it
            ' picks a single stored row.
            Dim Sql As String = String.Format("delete from u7drvmaps where dmdrvr= {0} and dmseq = {1}", _driverNum, sequence)

            Dim cmd As OleDbCommand
            cmd = New OleDbCommand(Sql, conn.Connection)
            cmd.Prepare()
            cmd.ExecuteNonQuery()

            cmd.Dispose()

            GetFileList()

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            conn.Close()
        End Try
    End Sub

    Private Sub GetFile(ByVal filename As String, ByVal sequence As Integer)

        ' Single quotes are doubled for the SQL literal below, and the doubled form is also used
        ' in the server path and the local file name.
        If filename.Contains("'") Then
            'Funky apostrophe will throw this process into infinity.
            filename = filename.Replace("'", "''")
        End If
        Dim locfile As String = String.Format("/tmp/{0}", filename)

        Try

            ' Names containing characters that are invalid in file names are rejected before any
            ' database or file work; CR and LF are blanked in the message.
            If filename.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0 Then
                Throw New ArgumentException(String.Format("Invalid file name: {0}", filename.Replace(vbCr, " ").Replace(vbLf, " ")))
            End If

            If Not conn.IsOpen Then conn.Open()

            OfficeHelpers.uasetlibl(conn)

            ' This select is never run directly: it is passed as text to the stored procedure,
            ' which writes the blob to locfile.
            Dim Sql As String = String.Format("select dmfile from u7drvmaps where dmdrvr = {0} and dmfname = '{1}' and dmseq = {2}", _driverNum, filename, sequence)

            Dim cmd As OleDbCommand
            cmd = New OleDbCommand(Sql, conn.Connection)


            '
            'This is where we call the extract definition.
            '
            cmd.CommandText = "qgpl.EXTBLOB"
            ' Switching to a stored procedure call turns the select above into the SQLSTMT input
            ' parameter.
            cmd.CommandType = System.Data.CommandType.StoredProcedure


            cmd.Parameters.Add("SQLSTMT", System.Data.OleDb.OleDbType.VarChar, 256).Direction = System.Data.ParameterDirection.Input
            cmd.Parameters(0).Value = Sql
            cmd.Parameters.Add("OBJPATH", System.Data.OleDb.OleDbType.VarChar, 256).Direction = System.Data.ParameterDirection.Input
            cmd.Parameters(1).Value = locfile
            cmd.Prepare()
            cmd.ExecuteNonQuery() 'Extract Blob

            Dim writer As System.IO.StreamWriter

            writer = New IO.StreamWriter("eadftps.txt")
            With writer
                .WriteLine(String.Format("open {0}", My.Settings.iSeriesAddress))
                If My.Settings.iSeriesAddress.ToUpper = "HOST1.EXAMPLE" Then
                    .WriteLine("user ftpuser")
                    .WriteLine("<ftp-password>")
                Else
                    .WriteLine("user ftpuser")
                    .WriteLine("<ftp-password>")
                End If
                .WriteLine("cd /tmp")
                .WriteLine(String.Format("lcd {0}\maps", My.Application.Info.DirectoryPath))
                ' Fetches the server file under a local name of driver_sequence_name; for example,
                ' driver 12, sequence 3 and "route.pdf" give "12_3_route.pdf". "(rep" replaces any
                ' existing local copy.
                .WriteLine(String.Format("get ""{1}"" ""{0}_{2}_{1}"" (rep", _driverNum, filename, sequence))
                .WriteLine("quit")
                .Flush()
                .Close()
            End With

            writer = New IO.StreamWriter("eadftp.bat")
            With writer
                .WriteLine(String.Format("cd {0}", My.Application.Info.DirectoryPath))
                .WriteLine("ftp -s:eadftps.txt > eadftp.log")
                .Flush()
                .Close()
            End With

            ' Process.Start returns without waiting for the batch to finish, so the download is
            ' detected by polling below.
            Diagnostics.Process.Start("eadftp.bat")
            ' Rebuilt with the same format as the get line, so the poll looks for exactly the
            ' downloaded name.
            filename = String.Format("{0}_{2}_{1}", _driverNum, filename, sequence)
            ' Waits for the downloaded file, checking every 500 ms. It is looked up in the maps
            ' folder, where the ftp script's lcd places it.
            While Not IO.File.Exists(String.Format("{0}\{1}", outpath, filename))
                Threading.Thread.Sleep(500)
            End While
            ' Opens the downloaded file with the program associated with its type.
            Diagnostics.Process.Start(String.Format("{0}\{1}", outpath, filename))

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            conn.Close()
            ' The generated scripts are removed whether or not the open succeeded; errors while
            ' deleting them are ignored.
            Try
                If IO.File.Exists("eadftps.txt") Then IO.File.Delete("eadftps.txt")
            Catch ex2 As Exception
            End Try
            Try
                If IO.File.Exists("eadftp.bat") Then IO.File.Delete("eadftp.bat")
            Catch ex2 As Exception
            End Try

        End Try

    End Sub

    Private Sub GetFileList()
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader


        Try
            If Not conn.IsOpen Then conn.Open()
            Dim Sql As String = String.Format("Select * from u7drvmaps where dmdrvr = {0}", _driverNum)

            cmd = New OleDbCommand(Sql, conn.Connection)
            cmd.Prepare()

            dr = cmd.ExecuteReader()
            ' The list is cleared only after the query succeeds, so a driver with no rows shows an
            ' empty list, while a failed query leaves the old items.
            ListViewMaps.Items.Clear()
            If dr.HasRows Then

                While dr.Read()

                    Dim Item(3) As String
                    Dim lvw As ListViewItem

                    ' The column order is sequence, name, timestamp; the open, delete and
                    ' double-click handlers depend on columns 0 and 1.
                    Item(0) = dr("dmseq")
                    Item(1) = dr("dmfname")
                    Item(2) = dr("dmts")

                    lvw = New ListViewItem(Item)

                    ListViewMaps.Items.Add(lvw)

                End While

                ListViewMaps.Refresh()
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Write-only; it must be assigned before Load, because the title and every query use it.
    ''' </summary>
    Public WriteOnly Property DriverNum() As Integer

        Set(ByVal value As Integer)

            _driverNum = value

        End Set

    End Property
End Class
