' Stand-in for the barcode library that the work order barcodes are made with, reached by its COM
' ProgId through CreateObject (under Mono, CreateObject finds this class by the ProgId attribute).
' It draws a real Code 39 barcode, the only symbology the program asks for (6), from the number it
' is given: start and stop characters, nine elements to a character of which three are wide, a
' narrow gap between characters, and the mod 43 check character when ChecksumAdd is set.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Namespace Global.Lesnikowski.Barcode

    <ProgId("Lesnikowski.Barcode.BarcodeFactory")>
    Public Class BarcodeFactory

        Public Function CreateBarcode(ByVal symbology As Integer) As Code39
            If symbology <> 6 Then Throw New NotSupportedException("Only Code 39 (6) is drawn.")
            Return New Code39
        End Function

    End Class

    Public Class Code39

        Private Const Characters As String = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ-. $/+%*"
        ' Bar, space, bar, ... for each character above, n narrow and w wide.
        Private Shared ReadOnly Patterns() As String = {
            "nnnwwnwnn", "wnnwnnnnw", "nnwwnnnnw", "wnwwnnnnn", "nnnwwnnnw", "wnnwwnnnn", "nnwwwnnnn", "nnnwnnwnw", "wnnwnnwnn", "nnwwnnwnn",
            "wnnnnwnnw", "nnwnnwnnw", "wnwnnwnnn", "nnnnwwnnw", "wnnnwwnnn", "nnwnwwnnn", "nnnnnwwnw", "wnnnnwwnn", "nnwnnwwnn", "nnnnwwwnn",
            "wnnnnnnww", "nnwnnnnww", "wnwnnnnwn", "nnnnwnnww", "wnnnwnnwn", "nnwnwnnwn", "nnnnnnwww", "wnnnnnwwn", "nnwnnnwwn", "nnnnwnwwn",
            "wwnnnnnnw", "nwwnnnnnw", "wwwnnnnnn", "nwnnwnnnw", "wwnnwnnnn", "nwwnwnnnn", "nwnnnnwnw", "wwnnnnwnn", "nwwnnnwnn", "nwnwnwnnn",
            "nwnwnnnwn", "nwnnnwnwn", "nnnwnwnwn", "nwnnwnwnn"}

        Public Property Number As String = ""
        Public Property ChecksumAdd As Boolean
        Public Property NarrowBarWidth As Integer = 1
        Private Const BarHeight As Integer = 60

        ''' <summary>The characters drawn, between the start and stop characters.</summary>
        Private Function Encoded() As String
            Dim text As String = Number.ToUpperInvariant()
            For Each c As Char In text
                If Characters.IndexOf(c) < 0 OrElse c = "*"c Then Throw New ArgumentException("Code 39 cannot draw '" & c & "'.")
            Next
            If ChecksumAdd Then
                Dim sum As Integer = 0
                For Each c As Char In text
                    sum += Characters.IndexOf(c)
                Next
                text &= Characters(sum Mod 43)
            End If
            Return "*" & text & "*"
        End Function

        ''' <summary>Draws the bars, three times as wide when wide, with a quiet zone of ten narrow bars on each side.</summary>
        Public Function Render() As Bitmap
            Dim narrow As Integer = Math.Max(1, NarrowBarWidth)
            Dim wide As Integer = narrow * 3
            Dim code As String = Encoded
            Dim quiet As Integer = narrow * 10
            Dim width As Integer = quiet * 2 + code.Length * (6 * narrow + 3 * wide) + (code.Length - 1) * narrow
            Dim img As New Bitmap(width, BarHeight)
            Using g As Graphics = Graphics.FromImage(img)
                g.Clear(Color.White)
                Dim x As Integer = quiet
                For Each c As Char In code
                    Dim pattern As String = Patterns(Characters.IndexOf(c))
                    For i As Integer = 0 To 8
                        Dim w As Integer = If(pattern(i) = "w"c, wide, narrow)
                        If i Mod 2 = 0 Then g.FillRectangle(Brushes.Black, x, 0, w, BarHeight)
                        x += w
                    Next
                    x += narrow
                Next
            End Using
            Return img
        End Function

        ''' <summary>
        ''' Saves the drawing at the given resolution, in the format the file name's extension names.
        ''' The file is written through a stream, which takes the program's Windows paths as they are.
        ''' </summary>
        Public Sub Save(ByVal fileName As String, ByVal format As Integer, ByVal dpiX As Integer, ByVal dpiY As Integer)
            Dim formats As New Dictionary(Of String, ImageFormat) From {{".png", ImageFormat.Png}, {".gif", ImageFormat.Gif}, {".jpg", ImageFormat.Jpeg}}
            Using img As Bitmap = Render(), file As New IO.FileStream(fileName, IO.FileMode.Create)
                img.SetResolution(dpiX, dpiY)
                img.Save(file, If(formats.ContainsKey(IO.Path.GetExtension(fileName).ToLowerInvariant()), formats(IO.Path.GetExtension(fileName).ToLowerInvariant()), ImageFormat.Bmp))
            End Using
        End Sub

    End Class

End Namespace
