''' <summary>
''' Stands in for the suite's licence, which this program does not hold: the check of the modules
''' a site has bought, and the dialog that takes a licence key. It never registers: IsRegistered
''' and every Auth flag are False, so the main window hides the module menus; it makes no key, and
''' KeyCreator accepts none. The registry key the licence lives under is made and read for real,
''' as the main window keeps its version there too. Linked into BelmeNia, inside its Helpers module.
''' </summary>
Partial Module Helpers

    Public Class Authorization
        Private Const KeyPath As String = "SOFTWARE\AldeRia Software, Inc."

        Public ReadOnly Property IsRegistered As Boolean
        Public ReadOnly Property AuthAgronomy As Boolean
        Public ReadOnly Property AuthAgronomyD As Boolean
        Public ReadOnly Property AuthAgronomyM As Boolean
        Public ReadOnly Property AuthSeed As Boolean
        Public ReadOnly Property AuthContainerTracking As Boolean
        Public ReadOnly Property AuthCounter As Boolean
        Public ReadOnly Property AuthGrain As Boolean
        Public ReadOnly Property AuthFeed As Boolean
        Public ReadOnly Property AuthPassport As Boolean
        Public ReadOnly Property AuthPalm As Boolean
        Public ReadOnly Property AuthEnergy As Boolean

        ''' <summary>
        ''' The values kept under the licence's registry key.
        ''' </summary>
        Public ReadOnly Property RegKeys As Collections.Specialized.NameValueCollection
            Get
                Dim keys As New Collections.Specialized.NameValueCollection
                Using key = My.Computer.Registry.LocalMachine.OpenSubKey(KeyPath)
                    If key IsNot Nothing Then
                        For Each name In key.GetValueNames
                            keys.Add(name, CStr(key.GetValue(name)))
                        Next
                    End If
                End Using
                Return keys
            End Get
        End Property

        ''' <summary>
        ''' Makes the licence's registry key. Where the machine's keys can't be written it makes none,
        ''' and the licence stays unregistered all the same.
        ''' </summary>
        Public Sub CreateSubKey()
            Try
                My.Computer.Registry.LocalMachine.CreateSubKey(KeyPath).Close()
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' The stand-in makes no licence keys.
        ''' </summary>
        Public Sub CreateKeyBase()
        End Sub

        Public Sub CreateKeyAgronomyD()
        End Sub

        Public Sub CreateKeyAgronomyM()
        End Sub
    End Class

    ''' <summary>
    ''' The licence key dialog. It refuses every key.
    ''' </summary>
    Public Class KeyCreator
        Inherits Form

        Public ErrorWriter As ErrorWriter
        Public MySettings As Settings
        Private ReadOnly TextKey As New TextBox With {.Name = "TextKey", .Dock = DockStyle.Top}

        Public Sub New()
            Name = "KeyCreator"
            Text = "Licence Key"
            ClientSize = New Size(440, 120)
            StartPosition = FormStartPosition.CenterParent
            Dim ButtonRegister As New Button With {.Name = "ButtonRegister", .Text = "Register", .Dock = DockStyle.Bottom}
            Dim ButtonCancel As New Button With {.Text = "Cancel", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.Cancel}
            AddHandler ButtonRegister.Click, Sub() MessageBox.Show("The licence key is not valid.", Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Controls.Add(New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter,
                .Text = "Stand-in for the suite's licence key entry. This program holds no licence check, and accepts no key."})
            Controls.Add(TextKey)
            Controls.Add(ButtonRegister)
            Controls.Add(ButtonCancel)
            AcceptButton = ButtonRegister
            CancelButton = ButtonCancel
        End Sub
    End Class

End Module
