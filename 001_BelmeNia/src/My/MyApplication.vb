Option Strict On

Namespace My

    Partial Friend Class MyApplication

        Private Sub MyApplication_NetworkAvailabilityChanged(sender As Object, e As Devices.NetworkAvailableEventArgs) Handles Me.NetworkAvailabilityChanged
            SetConnectionStatus(e.IsNetworkAvailable)
        End Sub

        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            SetConnectionStatus(My.Computer.Network.IsAvailable)
        End Sub

        Public Sub SetConnectionStatus(connstat As Boolean)
            Dim UpdateForm As UpdateAvailable = New UpdateAvailable
            Try
                ' Check for availability of a network connection and
                ' an update and shows a dialog if true
                If connstat And My.Settings.CheckForUpdates And Not UpdateShown Then
                    If My.Application.IsNetworkDeployed And My.Application.Deployment.CheckForUpdate Then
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

    End Class
End Namespace
