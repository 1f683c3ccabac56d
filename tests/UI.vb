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

End Module
