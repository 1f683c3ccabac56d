Imports System.Reflection

''' <summary>
''' Runs a screen in this process the way a user meets it: message boxes that the
''' code shows are answered and their texts kept, so a test can read what was said.
''' </summary>
Public Module UI

    Public ReadOnly Messages As New List(Of String)
    Private WithEvents Answerer As Timer
    Private Answer As DialogResult = DialogResult.OK

    ''' <summary>Answers each message box the code shows with the given button.</summary>
    Public Sub AnswerMessages(Optional result As DialogResult = DialogResult.OK)
        Answer = result
        Messages.Clear()
        If Answerer Is Nothing Then
            Answerer = New Timer With {.Interval = 100}
        End If
        Answerer.Start()
    End Sub

    Private Sub Answerer_Tick(sender As Object, e As EventArgs) Handles Answerer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            If f.GetType.FullName.Contains("MessageBox") Then
                Dim text = f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Messages.Add(f.Text & ": " & If(text Is Nothing, "", CStr(text.GetValue(f))))
                f.DialogResult = Answer
                f.Close()
            End If
        Next
    End Sub

    ''' <summary>Lets the screen handle what is waiting for it.</summary>
    Public Sub Pump(Optional milliseconds As Integer = 300)
        Dim until = Date.Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop While Date.Now < until
    End Sub

    ''' <summary>
    ''' Runs print and gives the text, read back with tesseract, of the new PDF in the printer
    ''' stand-in's folder (~/PDF) that shows every mark; other prints may land there too.
    ''' </summary>
    Public Function Printed(print As Action, ParamArray marks() As String) As String
        Dim folder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Directory.CreateDirectory(folder)
        Dim seen As New HashSet(Of String)(Directory.GetFiles(folder, "*.pdf"))
        print()
        Dim until As Date = Now.AddSeconds(30)
        Do While Now < until
            Threading.Thread.Sleep(500)
            For Each pdf In Directory.GetFiles(folder, "*.pdf").Where(Function(f) Not seen.Contains(f) AndAlso Run("pdfinfo", f) IsNot Nothing)
                seen.Add(pdf)
                Dim page As String = Path.Combine(Path.GetTempPath, "belmenia-printed")
                Run("pdftoppm", "-r", "200", "-gray", "-png", "-singlefile", pdf, page)
                Dim text As String = Run("tesseract", page & ".png", "-", "--psm", "6")
                If marks.All(Function(m) text.Contains(m)) Then Return text
            Next
        Loop
        Throw New Xunit.Sdk.XunitException("No PDF showing " & String.Join(", ", marks) & " came out of the printer.")
    End Function

    ''' <summary>Runs a program and gives what it writes, or Nothing when it fails.</summary>
    Public Function Run(program As String, ParamArray args() As String) As String
        Using p = Process.Start(New ProcessStartInfo(program, String.Join(" ", args.Select(Function(a) """" & a & """"))) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
            Dim text As String = p.StandardOutput.ReadToEnd
            p.WaitForExit()
            Return If(p.ExitCode = 0, text, Nothing)
        End Using
    End Function

End Module
