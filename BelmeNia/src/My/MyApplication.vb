Option Strict On

Namespace My

    Partial Friend Class MyApplication

        Private Sub MyApplication_NetworkAvailabilityChanged(sender As Object, e As Devices.NetworkAvailableEventArgs) Handles Me.NetworkAvailabilityChanged
            SetConnectionStatus(e.IsNetworkAvailable)
        End Sub

        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            SetConnectionStatus(My.Computer.Network.IsAvailable)
            AddHandler System.Windows.Forms.Application.Idle, AddressOf EndWithoutMainForm
        End Sub

        ''' <summary>
        ''' Under Mono a dialog opened after Application.Exit (the login, once a first setup is
        ''' cancelled) ends on the quit that Exit posted, and a quit posted later goes to the main
        ''' form's closed window, so the program would wait with no window. Once the main form is
        ''' gone, the program ends.
        ''' </summary>
        Private Sub EndWithoutMainForm(sender As Object, e As EventArgs)
            If MainForm Is Nothing OrElse Not MainForm.IsDisposed Then Exit Sub
            RemoveHandler System.Windows.Forms.Application.Idle, AddressOf EndWithoutMainForm
            ApplicationContext.MainForm = Nothing
            System.Windows.Forms.Application.ExitThread()
        End Sub

        Public Sub SetConnectionStatus(connstat As Boolean)
            Dim UpdateForm As UpdateAvailable = New UpdateAvailable
            Try
                ' Check for availability of a network connection and
                ' an update and shows a dialog if true
                If connstat And My.Settings.CheckForUpdates And Not UpdateShown Then
                    If UpdateIsAvailable() Then
                        UpdateForm.ShowDialog()
                    End If
                End If
            Catch ex As Exception
            Finally
                ' Set in Finally so the connection state is recorded even when the update check
                ' throws.
                NetworkConnected = connstat
                ' A form shown with ShowDialog is not disposed on close, so it is released here,
                ' including when it was never shown.
                UpdateForm.Dispose()
            End Try
        End Sub

        ''' <summary>
        ''' The ClickOnce check stands in a method of its own: where the runtime has no ClickOnce
        ''' (Mono's System.Deployment is empty), it then fails only here, inside the caller's Try,
        ''' and only when the check is asked for.
        ''' </summary>
        Private Function UpdateIsAvailable() As Boolean
            Return My.Application.IsNetworkDeployed And My.Application.Deployment.CheckForUpdate
        End Function

    End Class
End Namespace
