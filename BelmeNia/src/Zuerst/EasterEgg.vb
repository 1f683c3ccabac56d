Imports BelmeNia
Imports System.Threading
Imports System.Media

Namespace Global.Zuerst
''' <summary>
''' Ball window: a worker thread draws into one bitmap until the form closes.
''' </summary>
Public Class EasterEgg

    Dim t As Thread
    Dim c As Boolean
    Dim plySimpleSound As New SoundPlayer
    'where is the ball?
    Dim X As Integer = 1
    Dim Y As Integer = 1
    'what direction is the ball going?
    Dim directionX As Integer = 0
    Dim directionY As Integer = 0
    'how fast is the ball going?
    Dim velocityX As Integer = 1
    Dim velocityY As Integer = 1
    'random numbers, seeded by Milliseconds so its more random...
    Dim r As New Random(DateTime.Now.Millisecond)
    'These varibles will change and set the RGB Color...
    Dim cR As Integer
    Dim cG As Integer
    Dim cB As Integer
    'which color is changing...
    Dim bR As Boolean
    Dim bG As Boolean
    Dim bB As Boolean
    'tell me which color to change...
    Dim cI As Integer = 1
    'my trigger...
    Dim bColorChange As Boolean = True
    'inc/dec each color?
    Dim bAddR As Boolean = True
    Dim bAddG As Boolean = True
    Dim bAddB As Boolean = True
    'counter that climbs up to maxXY and back down to 1
    Dim xy As Integer
    Dim bAddXY As Boolean = True
    Dim maxXY As Integer = 175

    ''' <summary>
    ''' Setting c ends the loop after its current pass; Abort also stops the thread while it sleeps
    ''' or runs DoEvents.
    ''' </summary>
    Private Sub EasterEgg_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        'End the Loop...
        c = True
        'Kill any waiting...
        t.Abort()
        plySimpleSound.Stop()
        plySimpleSound.Dispose()
    End Sub

    Private Sub EasterEgg_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Music...
        Dim newMusic As Thread
        ' Music loads on its own thread so a slow download does not hold up Load.
        newMusic = New Thread(New ThreadStart(AddressOf LoadMusic))
        newMusic.Start()

        'Flag to mark ShutDown if we hit the Control Box x
        c = False
        'Set the defaults...
        bR = True
        xy = 10

        ' Lets drawBall set pic and label1 from its worker thread without the cross-thread check.
        CheckForIllegalCrossThreadCalls = False

        t = New Thread(New ThreadStart(AddressOf Me.drawBall))
        t.Start()

        CheckForIllegalCrossThreadCalls = False

    End Sub

    Private Sub drawBall()

        ' Sized once from pic and never cleared, so every ball drawn stays on screen as a trail.
        Dim BallBuffer As New Bitmap(pic.Width, pic.Height)
        Dim myGraphics As Graphics = Graphics.FromImage(BallBuffer)
        Dim Brush As New SolidBrush(Color.WhiteSmoke)

        myGraphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality

        Try
        Do
            'get my events so pause does not block execution...
            Application.DoEvents()
            'sleep the thread for a millisecond...
            Thread.Sleep(1)

            'If you hit the window wall... change the direction...
            If (Y <= 0 Or directionY = 0) Then
                Y = Y + velocityY
                directionY = 0
            End If
            If (X <= 1 Or directionX = 0) Then
                X = X + velocityX
                directionX = 0
            End If
            ' The turn comes 8 pixels from the far edge, so the 10-pixel ball is clipped by up to
            ' 2.
            If (Y >= (pic.Height - 8) Or directionY = 1) Then
                Y = Y - velocityY
                directionY = 1
            End If
            If (X >= (pic.Width - 8) Or directionX = 1) Then
                X = X - velocityX
                directionX = 1
            End If

            'Change Color...
            If bColorChange Then
                ' Next(0, 4) gives 0 to 3; 0 matches no case, so the current channel keeps going
                ' until it next hits 0 or 255.
                cI = r.Next(0, 4)
                Select Case cI
                    Case 1
                        bR = True
                        bG = False
                        bB = False
                    Case 2
                        bR = False
                        bG = True
                        bB = False
                    Case 3
                        bR = False
                        bG = False
                        bB = True
                End Select
                bColorChange = False
            End If

            'increment/decrement the red... 
            If bR Then
                ' At a bound the channel reverses and a new one is picked; e.g. 255 becomes 254
                ' then 253, keeping 0 to 255 for FromArgb.
                If cR = 0 Then
                    bAddR = True
                    cR = 1
                    bColorChange = True
                End If
                If cR = 255 Then
                    bAddR = False
                    cR = 254
                    bColorChange = True
                End If
                If bAddR Then cR += 1 Else cR -= 1
            End If

            'green...
            If bG Then
                If cG = 0 Then
                    bAddG = True
                    cG = 1
                    bColorChange = True
                End If
                If cG = 255 Then
                    bAddG = False
                    cG = 254
                    bColorChange = True
                End If
                If bAddG Then cG += 1 Else cG -= 1
            End If

            'blue...
            If bB Then
                If cB = 0 Then
                    bAddB = True
                    cB = 1
                    bColorChange = True
                End If
                If cB = 255 Then
                    bAddB = False
                    cB = 254
                    bColorChange = True
                End If
                If bAddB Then cB += 1 Else cB -= 1
            End If

            'change the color...
            Brush.Color = Color.FromArgb(255, cR, cG, cB)

            'count the balls drawn on screen...
            Dim BallCount As Integer = label1.Text
            BallCount += 1
            ' The count lives only in the label text, parsed back each pass; 31 digits matches the
            ' designer's initial text.
            label1.Text = BallCount.ToString.PadLeft(31, "0")

            'increment/decrement xy to so the load and unload does not look like a one way river...
            If xy = maxXY Then
                bAddXY = False
                ' After the first peak at 175, later peaks fall between 10 and 49.
                maxXY = r.Next(10, 50)
            End If
            If xy = 1 Then bAddXY = True
            If bAddXY Then xy += 1 Else xy -= 1

            'draw the ball...
            myGraphics.FillEllipse(Brush, x, y, 10, 10)
            'push the graphic onto the image
            pic.Image = BallBuffer
            pic.Refresh()

        Loop While c = False
        Finally
            pic.Image = Nothing
            myGraphics.Dispose()
            Brush.Dispose()
            BallBuffer.Dispose()
        End Try

    End Sub

    Private Sub LoadMusic()
        'play the sound from a remote source...
        plySimpleSound.SoundLocation = "http://media.example/portal.wav"

        plySimpleSound.LoadTimeout = 600000 '10 minutes load time max.
        plySimpleSound.Play()
    End Sub

End Class
End Namespace
