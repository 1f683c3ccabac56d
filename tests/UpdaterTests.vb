Public Class UpdaterTests

    <Fact>
    Public Sub WindowShowsTheVersionOfBelmeNiaBesideIt()
        Dim expected = Diagnostics.FileVersionInfo.GetVersionInfo(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "BelmeNia.exe")).FileVersion
        UI.AnswerMessages()
        Using f As New Global.Update.FormUpdate2
            f.Show()
            UI.Pump()
            Assert.Equal("BelmeNia Updates", f.Text)
            Assert.Equal("Installed Version " & expected, f.Controls.Find("LabelIV", True)(0).Text)
        End Using
    End Sub

End Class
