Imports System.Drawing.Printing

''' <summary>
''' How a line of text added to a Document moves the writing position. noMove keeps the position,
''' so the next text is written on the same line; it stands where False is passed.
''' </summary>
Public Enum presentationType
    noMove = 0
End Enum

''' <summary>
''' A page-printer document that the reports build line by line, then print. Coordinates are in
''' hundredths of an inch on a letter page (850 x 1100), the units PrintDocument draws in.
''' Add writes at the current line and moves down; a line that would pass the bottom margin starts a
''' new page. AddText, AddLine, AddRectangle and AddImage draw at fixed positions on the current
''' page.
''' </summary>
Public Class Document
    Public eodFileName As String

    Private Const TopMargin As Single = 25
    Private Const BottomMargin As Single = 1050
    ''' <summary>
    ''' One list of drawing steps per page. Each step is a tag followed by the arguments of the
    ''' Graphics call that draws it, as in Printer.
    ''' </summary>
    Private pages As New List(Of List(Of Object()))
    Private y As Single = TopMargin
    Private printing As Integer

    Public Sub New()
        pages.Add(New List(Of Object()))
    End Sub

    Private ReadOnly Property Page As List(Of Object())
        Get
            Return pages(pages.Count - 1)
        End Get
    End Property

    ''' <summary>
    ''' Starts a new page when height no longer fits above the bottom margin.
    ''' </summary>
    Private Sub Room(ByVal height As Single)
        If y + height > BottomMargin And y > TopMargin Then
            pages.Add(New List(Of Object()))
            y = TopMargin
        End If
    End Sub

    ''' <summary>
    ''' Moves the current line down by space.
    ''' </summary>
    Public Sub Add(ByVal space As Single)
        Room(space)
        y += space
    End Sub

    ''' <summary>
    ''' Draws a rule across the current line from x1 to x2, then moves down by space.
    ''' </summary>
    Public Sub Add(ByVal pen As Pen, ByVal x1 As Single, ByVal x2 As Single, Optional ByVal space As Single = 0)
        Room(space)
        Page.Add(New Object() {"line", pen, x1, y, x2, y})
        y += space
    End Sub

    ''' <summary>
    ''' Writes text on the current line at x, aligned by justify: Near starts at x, Far ends at x
    ''' and Center is centred on x. With newLine the position then moves down by height; without
    ''' it the next text goes on the same line.
    ''' </summary>
    Public Sub Add(ByVal text As String, ByVal font As Font, ByVal brush As Brush, ByVal x As Single, ByVal height As Single, ByVal justify As StringFormat, Optional ByVal newLine As Boolean = True)
        Room(height)
        Page.Add(New Object() {"text", If(text, ""), font, brush, x, y, justify})
        If newLine Then y += height
    End Sub

    ''' <summary>
    ''' Writes text in a box width wide and height high on the current line, wrapping inside it,
    ''' then moves down by height.
    ''' </summary>
    Public Sub Add(ByVal text As String, ByVal font As Font, ByVal brush As Brush, ByVal x As Single, ByVal width As Single, ByVal height As Single, ByVal justify As StringFormat)
        Room(height)
        Page.Add(New Object() {"box", If(text, ""), font, brush, New RectangleF(x, y, width, height), justify})
        y += height
    End Sub

    Public Sub AddText(ByVal text As String, ByVal font As Font, ByVal brush As Brush, ByVal x As Single, ByVal y As Single, ByVal justify As StringFormat)
        Page.Add(New Object() {"text", If(text, ""), font, brush, x, y, justify})
    End Sub

    Public Sub AddLine(ByVal pen As Pen, ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single)
        Page.Add(New Object() {"line", pen, x1, y1, x2, y2})
    End Sub

    Public Sub AddRectangle(ByVal pen As Pen, ByVal x As Single, ByVal y As Single, ByVal width As Single, ByVal height As Single)
        Page.Add(New Object() {"rectangle", pen, x, y, width, height})
    End Sub

    ''' <summary>
    ''' Draws the image at a fixed place on the current page, shrunk to fit width and height with
    ''' its shape kept. A missing file adds nothing. The file is read as bytes, as the drawing library
    ''' under Mono would not open the program's Windows paths.
    ''' </summary>
    Public Sub AddImage(ByVal file As String, ByVal x As Single, ByVal y As Single, ByVal width As Single, ByVal height As Single)
        If IO.File.Exists(file) Then
            Dim img As Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(file)))
            Dim ratio As Double = Math.Min(1, Math.Min(width / img.Width, height / img.Height))
            Page.Add(New Object() {"image", img, x, y, CSng(img.Width * ratio), CSng(img.Height * ratio)})
        End If
    End Sub

    ''' <summary>
    ''' Sends every page to the printer, once per copy. showDialog lets the user pick the printer
    ''' first; otherwise printer names it, and an empty name uses the default printer. printToFile
    ''' writes the pages to eodFileName.pdf in the EODSavePath folder.
    ''' </summary>
    Public Sub Print(Optional ByVal copies As Integer = 1, Optional ByVal showDialog As Boolean = False, Optional ByVal printer As String = Nothing, Optional ByVal landscape As Boolean = False, Optional ByVal printToFile As Boolean = False)
        Dim p As New PrintDocument
        Try
            AddHandler p.PrintPage, AddressOf OnPrintPage
            p.DefaultPageSettings.Landscape = landscape
            If Trim(printer) <> vbNullString Then p.PrinterSettings.PrinterName = printer
            If printToFile Then
                p.PrinterSettings.PrintToFile = True
                p.PrinterSettings.PrintFileName = IO.Path.Combine(Trim(My.Settings.EODSavePath), eodFileName & ".pdf")
            End If
            If showDialog Then
                Using dlg As New PrintDialog
                    dlg.Document = p
                    If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
                End Using
            End If
            For copy As Integer = 1 To copies
                printing = 0
                p.Print()
            Next copy
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            p.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Each page is drawn on a 200 dpi bitmap and printed as one image. Drawn straight on Mono's
    ''' printer surface, text is placed in points rather than hundredths of an inch and lands off
    ''' its line.
    ''' </summary>
    Private Sub OnPrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Using b As New Bitmap(e.PageBounds.Width * 2, e.PageBounds.Height * 2)
            b.SetResolution(200, 200)
            Using g As Graphics = Graphics.FromImage(b)
                g.Clear(Color.White)
                g.ScaleTransform(2, 2)
                For Each v As Object() In pages(printing)
                    Select Case v(0)
                        Case "image" : g.DrawImage(v(1), v(2), v(3), v(4), v(5))
                        Case "line" : g.DrawLine(v(1), v(2), v(3), v(4), v(5))
                        Case "rectangle" : g.DrawRectangle(v(1), v(2), v(3), v(4), v(5))
                        Case "text" : g.DrawString(v(1), v(2), v(3), v(4), v(5), v(6))
                        Case "box" : g.DrawString(v(1), v(2), v(3), v(4), v(5))
                    End Select
                Next
            End Using
            e.Graphics.DrawImage(b, 0, 0, e.PageBounds.Width, e.PageBounds.Height)
        End Using
        printing += 1
        e.HasMorePages = printing < pages.Count
    End Sub
End Class
