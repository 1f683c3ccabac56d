' Records drawing commands for one page and then either prints them or saves them as a picture
' file. The Add methods append Object arrays whose first element names the kind of item. Both
' Print, through the OnPrintPage handler, and SaveImage walk that list in order, so later items
' draw over earlier ones. Each output method finishes by disposing the loaded images, dropping the
' list and disposing the PrintDocument, so an instance serves one output call after its Add calls.
Imports System.Drawing.Printing


Public Class Printer
    Dim _doc As Collection, p As New PrintDocument
    Public eodFileName As String
    Public lcMeter As Integer
    Public IntL As New LC
    Sub New()
        _doc = New Collection
    End Sub
    Sub AddImage(ByVal file As String, ByVal x As Long, ByVal y As Long, ByVal width As Long, ByVal height As Long)
        If IO.File.Exists(file) Then
            Dim ratio As Double = 1
            Dim img As Bitmap = Image.FromFile(file)
            ' The ratio starts at 1 and can only shrink, which keeps the aspect. A 1000x500 image
            ' in a 400x400 box gets 0.4 from its width; the height's 0.8 is not smaller, so the
            ' image is stored as 400x200.
            If img.Width > width Then ratio = FormatNumber(width / img.Width, 4)
            If img.Height > height Then If FormatNumber(height / img.Height, 4) < ratio Then ratio = FormatNumber(height / img.Height, 4)
            _doc.Add(New Object() {"image", img, x, y, CInt(img.Width * ratio), CInt(img.Height * ratio)})
        End If
    End Sub
    Sub AddLine(ByVal pen As Pen, ByVal x1 As Long, ByVal y1 As Long, ByVal x2 As Long, ByVal y2 As Long)
        _doc.Add(New Object() {"line", pen, x1, y1, x2, y2})
    End Sub
    Sub AddText(ByVal s As String, ByVal font As Font, ByVal brush As Brush, ByVal x As Long, ByVal y As Long, ByVal justify As StringFormat)
        ' The element order here must match the DrawString calls in OnPrintPage and SaveImage.
        _doc.Add(New Object() {"text", s, font, brush, x, y, justify})
    End Sub
    Sub AddRectangle(ByVal pen As Pen, ByVal x As Long, ByVal y As Long, ByVal width As Long, ByVal height As Long)
        _doc.Add(New Object() {"rectangle", pen, x, y, width, height})
    End Sub

    Sub Print(Optional ByVal printer As String = "", Optional ByVal copies As Integer = 1, Optional ByVal landscape As Boolean = False, Optional ByVal _PrintToFile As Boolean = False)
        Try
            AddHandler p.PrintPage, AddressOf OnPrintPage
            p.DefaultPageSettings.Landscape = landscape
            ' A blank name leaves the default printer in place.
            If Trim(printer) <> vbNullString Then p.PrinterSettings.PrinterName = printer
            If _PrintToFile Then
                p.PrinterSettings.PrintToFile = True
                p.PrinterSettings.PrintFileName = $"{My.Settings.EODSavePath}\{eodFileName}.pdf"
            End If

            Dim i As Long = copies - 1, cpy As Long = 0
            ' Each copy is a separate print job, and each one raises PrintPage again over the same
            ' list.
            For copy As Integer = 1 To copies
                p.Print()
            Next copy
            RemoveHandler p.PrintPage, AddressOf OnPrintPage
        Catch Ex As Exception
            MessageBox.Show(Ex.ToString)
        Finally
            DisposeImages()
            _doc = Nothing
            p.Dispose()
        End Try
    End Sub
    Private Sub OnPrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Dim v As Object(), i As Integer
        ' All commands go on a single page.
        e.HasMorePages = False
        ' The page is drawn on a 200 dpi bitmap and printed as one image, as Document does: drawn
        ' straight on Mono's printer surface, text lands in points rather than hundredths of an inch.
        Dim b As New Bitmap(e.PageBounds.Width * 2, e.PageBounds.Height * 2)
        b.SetResolution(200, 200)
        Dim gr As Graphics = Graphics.FromImage(b)
        gr.Clear(Color.White)
        ' Page bounds are in hundredths of an inch, so doubling the bitmap and scaling by 2 keeps
        ' the callers' coordinates in those units. An 850-wide page becomes 1700 pixels, which is
        ' 8.5 inches at 200 dpi.
        gr.ScaleTransform(2, 2)
        For i = 1 To _doc.Count
            v = CType(_doc(i), Object())
            Select Case v(0)
                Case "image" : gr.DrawImage(v(1), v(2), v(3), v(4), v(5))
                Case "line" : gr.DrawLine(v(1), v(2), v(3), v(4), v(5))
                Case "rectangle" : gr.DrawRectangle(v(1), v(2), v(3), v(4), v(5))
                Case "text" : gr.DrawString(v(1), v(2), v(3), v(4), v(5), v(6))
            End Select
        Next i
        gr.Dispose()
        ' Drawing the bitmap at page size shrinks it back by half onto the printer surface.
        e.Graphics.DrawImage(b, 0, 0, e.PageBounds.Width, e.PageBounds.Height)
        b.Dispose()
    End Sub
    Sub SaveImage(ByVal account As Long, ByVal invoice As Long, ByVal batch As Long, ByVal invoiceDate As Date, Optional ByVal printer As String = "", Optional ByVal copies As Integer = 1, Optional ByVal landscape As Boolean = False)
        Try
            p.PrinterSettings.Copies = copies
            p.DefaultPageSettings.Landscape = landscape
            ' One pixel per coordinate unit, so 850x1100 matches a portrait letter page in
            ' hundredths of an inch without scaling.
            Using b As New Bitmap(850, 1100)
            Using gr As Graphics = Graphics.FromImage(b)
            gr.Clear(Color.White)
            Dim v As Object(), i As Integer
            For i = 1 To _doc.Count
                v = CType(_doc(i), Object())
                Select Case v(0)
                    Case "image" : gr.DrawImage(v(1), v(2), v(3), v(4), v(5))
                    Case "line" : gr.DrawLine(v(1), v(2), v(3), v(4), v(5))
                    Case "rectangle" : gr.DrawRectangle(v(1), v(2), v(3), v(4), v(5))
                    Case "text" : gr.DrawString(v(1), v(2), v(3), v(4), v(5), v(6))
                End Select
            Next i
            ' Turns the portrait drawing into an 1100x850 landscape image.
            b.RotateFlip(RotateFlipType.Rotate270FlipNone)
            ' The name joins account, batch, invoice and the date as yyyyMMdd with underscores, in
            ' the user's temp folder.
            Dim path As String = $"{My.Computer.FileSystem.SpecialDirectories.Temp}/{account}_{batch}_{invoice}_{invoiceDate.ToString("yyyyMMdd")}.bmp"
            b.Save(path, Imaging.ImageFormat.Jpeg)
            End Using
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.ToString, "New 2 up test")
        Finally
            DisposeImages()
            _doc = Nothing
            p.Dispose()
        End Try
    End Sub
    Private Sub DisposeImages()
        ' Guards a call made after _doc has been set to Nothing.
        If _doc Is Nothing Then Return
        For Each item As Object() In _doc
            ' Image.FromFile keeps the file open until the image is disposed.
            If CStr(item(0)) = "image" Then CType(item(1), Image).Dispose()
        Next
    End Sub
End Class
