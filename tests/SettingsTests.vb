Imports BelmeNia

''' <summary>
''' The settings screens as a user meets them: General Settings, Energy Settings and the dialogs
''' they open, each shown, filled in and closed with its own buttons.
''' </summary>
Public Class SettingsTests

    Private Shared ReadOnly Property Saved As BelmeNia.My.MySettings
        Get
            Return BelmeNia.My.MySettings.Default
        End Get
    End Property

    ''' <summary>Runs act on the first shown form that matches, once: a dialog the screen opens.</summary>
    Private Shared Sub WhenShown(ByVal match As Func(Of Form, Boolean), ByVal act As Action(Of Form))
        Dim poll As New Timer With {.Interval = 100}
        AddHandler poll.Tick, Sub()
                                  Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(o) o.Visible AndAlso match(o))
                                  If f Is Nothing Then Exit Sub
                                  poll.Stop()
                                  act(f)
                              End Sub
        poll.Start()
    End Sub

    Private Shared Function All(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(All(c)))
    End Function

    ''' <summary>Answers the next open or save file dialog with the given file.</summary>
    Private Shared Sub AnswerFileDialog(ByVal file As String)
        WhenShown(Function(f) f.GetType.Name = "DialogForm",
                  Sub(f)
                      All(f).OfType(Of ComboBox).First(Function(c) c.GetType Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                      All(f).OfType(Of Button).First(Function(b) b.Text.Contains("Save") OrElse b.Text.Contains("Open")).PerformClick()
                  End Sub)
    End Sub

    ''' <summary>The value a settings file in the program's XML form holds for one setting.</summary>
    Private Shared Function SavedValue(ByVal file As String, ByVal name As String) As String
        Dim doc As New Xml.XmlDocument
        doc.Load(file)
        Return CType(doc.DocumentElement.SelectSingleNode(name), Xml.XmlElement).GetAttribute("Value")
    End Function

    Private Shared Function ShowGeneralSettings() As GeneralSettings
        Dim f As New GeneralSettings
        f.Show()
        UI.Pump()
        Return f
    End Function

    Private Shared Function ShowEnergySettings() As EnergySettings
        Dim f As New EnergySettings
        f.Show()
        UI.Pump()
        Return f
    End Function

    <Fact>
    Public Sub GeneralSettingsKeepsCompanyLocationAndISeries()
        UI.AnswerMessages()
        Using f = ShowGeneralSettings()
            f.TextCompanyName.Text = "Prairie Co-op"
            f.TextLocationName.Text = "North Branch"
            f.TextInvLoc.Text = "12"
            f.TextInvLocRange.Text = "12,14"
            f.TextSalesLoc.Text = "3"
            f.TextLocSalesTax.Text = "4"
            f.TextIseries.Text = "127.0.0.1"
            f.TextLib.Text = "APDATA"
            f.ButtonOK.PerformClick()
            UI.Pump()
            Assert.Equal(DialogResult.OK, f.DialogResult)
        End Using
        Using f = ShowGeneralSettings()
            Assert.Equal({"Prairie Co-op", "North Branch", "12", "12,14", "3", "4", "127.0.0.1", "APDATA"},
                         {f.TextCompanyName.Text, f.TextLocationName.Text, f.TextInvLoc.Text, f.TextInvLocRange.Text, f.TextSalesLoc.Text, f.TextLocSalesTax.Text, f.TextIseries.Text, f.TextLib.Text})
        End Using
        Assert.Equal("Prairie Co-op", SavedValue("settings2.xml", "CoName"))
        Assert.Equal("12,14", SavedValue("settings2.xml", "LocInvRange"))
        Assert.Equal("127.0.0.1", SavedValue("settings2.xml", "iSeriesAddress"))
        Assert.Empty(UI.Messages)
    End Sub

    <Fact>
    Public Sub GeneralSettingsExportsAndImportsTheSettings()
        UI.AnswerMessages()
        Dim file = Path.GetFullPath("exported-settings.xml")
        IO.File.Delete(file)
        Saved.CoName = "Prairie Co-op"
        Saved.iSeriesAddress = "127.0.0.1"
        Saved.CoCity = "Ames"
        Using f = ShowGeneralSettings()
            AnswerFileDialog(file)
            f.ButtonExport.PerformClick()
            UI.Pump()
            Assert.Equal("Ames", SavedValue(file, "CoCity"))
            f.TextCity.Text = "Boone"
            f.ButtonApply.PerformClick()
            Assert.Equal("Boone", Saved.CoCity)
            AnswerFileDialog(file)
            f.ButtonImport.PerformClick()
            UI.Pump()
            Assert.Equal("Ames", f.TextCity.Text)
        End Using
        Assert.Equal("Ames", Saved.CoCity)
        Assert.Empty(UI.Messages)
    End Sub

    <Fact>
    Public Sub AdminPasswordIsSetAndCleared()
        UI.AnswerMessages()
        Saved.AdminPassword = Nothing
        Using f = ShowGeneralSettings()
            Assert.Equal("Set Password", f.ButtonSetPassword.Text)
            WhenShown(Function(d) TypeOf d Is SetPassword,
                      Sub(d)
                          CType(d, SetPassword).TextPassword.Text = "tractor"
                          CType(d, SetPassword).ButtonOK.PerformClick()
                      End Sub)
            f.ButtonSetPassword.PerformClick()
            Assert.Equal("tractor", New Helpers.Settings().AdminPassword)
            Assert.Equal("Clear Password", f.ButtonSetPassword.Text)
            f.ButtonSetPassword.PerformClick()
            Assert.Equal("", Saved.AdminPassword & "")
            Assert.Equal("Set Password", f.ButtonSetPassword.Text)
        End Using
        Assert.Empty(UI.Messages)
    End Sub

End Class
