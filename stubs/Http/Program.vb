' Stands in for the web services the programs call on their hosts, on 127.0.0.1:
' the update web service (apc.php: a package's build and its file list, read from the files
' of the folder it serves) and the files of that folder for download.
' Start: Http.exe [port] [folder] [iSeries database], by default 10090 and /srv/ftp/apcupdate (the
' update tree that the FTP stand-in serves too); the iSeries XML service (ISeriesXml.vb) works on
' the database, the iSeries stand-in's SQLite file. Each route is one entry in Routes, named by
' the last part of the path it answers; any other path is a file under the folder.
Imports System.Web.Script.Serialization

Module Program

    Friend Root As String
    Friend ISeriesDatabase As String
    Private ReadOnly Json As New JavaScriptSerializer

    Private ReadOnly Routes As New Dictionary(Of String, Func(Of HttpListenerContext, String))(StringComparer.OrdinalIgnoreCase) From {
        {"apc.php", AddressOf UpdateService},
        {"UXMLREQ.PGM", AddressOf ISeriesXml.XmlService},
        {"getDeliveries", AddressOf Vertrax.Deliveries}
    }

    Sub Main(args As String())
        Dim port = If(args.Length > 0, args(0), "10090")
        Root = Path.GetFullPath(If(args.Length > 1, args(1), "/srv/ftp/apcupdate"))
        If args.Length > 2 Then ISeriesDatabase = Path.GetFullPath(args(2))
        Dim listener As New HttpListener
        listener.Prefixes.Add(String.Format("http://127.0.0.1:{0}/", port))
        listener.Start()
        Console.WriteLine("Serving {0} on http://127.0.0.1:{1}/", Root, port)
        Do
            Dim context = listener.GetContext()
            Threading.ThreadPool.QueueUserWorkItem(Sub() Answer(context))
        Loop
    End Sub

    Private Sub Answer(context As HttpListenerContext)
        Dim parts = context.Request.Url.AbsolutePath.Split({"/"c}, StringSplitOptions.RemoveEmptyEntries).Select(AddressOf Uri.UnescapeDataString).ToArray()
        Dim body As Byte()
        Try
            Dim route As Func(Of HttpListenerContext, String) = Nothing
            If parts.Length > 0 AndAlso Routes.TryGetValue(parts.Last, route) Then
                body = Text.Encoding.UTF8.GetBytes(route(context))
            Else
                body = File.ReadAllBytes(Path.Combine({Root}.Concat(parts).ToArray()))
            End If
        Catch ex As Exception When TypeOf ex Is FileNotFoundException OrElse TypeOf ex Is DirectoryNotFoundException
            context.Response.StatusCode = 404
            body = Text.Encoding.UTF8.GetBytes(ex.Message)
        Catch ex As Exception
            context.Response.StatusCode = 500
            body = Text.Encoding.UTF8.GetBytes(ex.ToString)
        End Try
        Console.WriteLine("{0} {1} {2}", context.Response.StatusCode, context.Request.HttpMethod, context.Request.Url.PathAndQuery)
        context.Response.ContentLength64 = body.Length
        context.Response.OutputStream.Write(body, 0, body.Length)
        context.Response.Close()
    End Sub

    ' apc.php?package=P&type=version|files. A package's files are those of <folder>/P/_release
    ' (P in any letter case), the release the updater downloads; its build is the highest
    ' major.minor version those files carry.
    Private Function UpdateService(context As HttpListenerContext) As String
        Dim package = context.Request.QueryString("package")
        Dim folder = Directory.GetDirectories(Root).FirstOrDefault(Function(d) String.Equals(Path.GetFileName(d), package, StringComparison.OrdinalIgnoreCase))
        If folder Is Nothing Then Throw New DirectoryNotFoundException("No package " & package)
        Dim files = New DirectoryInfo(Path.Combine(folder, "_release")).GetFiles().OrderBy(Function(f) f.Name).ToArray()
        Select Case context.Request.QueryString("type")
            Case "version"
                Dim versions = files.Select(Function(f) FileVersion(f)).Where(Function(v) v IsNot Nothing).ToList()
                Return Json.Serialize(New With {package, .build = If(versions.Count = 0, "", versions.Max().ToString(2))})
            Case "files"
                Return Json.Serialize(New With {package, .files = files.Select(Function(f, i) New With {
                    .uid = i + 1, .timestamp = f.LastWriteTime.ToString("yyyy-MM-dd HH:mm:ss"), .filename = f.Name,
                    .version = If(FileVersion(f)?.ToString(), ""), .filesize = f.Length})})
        End Select
        Throw New FileNotFoundException("No type " & context.Request.QueryString("type"))
    End Function

    Private Function FileVersion(f As FileInfo) As Version
        Dim v As Version = Nothing
        Return If(Version.TryParse(Diagnostics.FileVersionInfo.GetVersionInfo(f.FullName).FileVersion, v), v, Nothing)
    End Function

End Module
