' When the form loads, it starts playing a WAV sound fetched from a remote location.
Imports BelmeNia
Imports System.Media

Namespace Global.Zuerst
Public Class FaxEasterEgg

    Private Sub FaxEasterEgg_Load(sender As System.Object, e As EventArgs) Handles MyBase.Load

        Dim plySimpleSound As New SoundPlayer
        plySimpleSound.SoundLocation = "http://media.example/fax.wav"

        ' Play loads and plays the sound on another thread, so the load handler returns without
        ' waiting.
        plySimpleSound.Play()

    End Sub

End Class
End Namespace
