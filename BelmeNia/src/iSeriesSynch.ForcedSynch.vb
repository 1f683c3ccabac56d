' Lets a caller configure a synchronisation form through write-only properties, then handles its
' Done and Download buttons. Download runs synchFiles. Done may first offer a delivery map, then
' closes with OK or Cancel, or keeps the form open when a required synch has not finished. Each
' close path sets _canClose first.
Imports System
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class iSeriesSynch
    Inherits System.Windows.Forms.Form


    Public WriteOnly Property AutoSynchVertrax As Boolean
        Set(value As Boolean)
            _autoSynchVertrax = value
        End Set
    End Property


    Public WriteOnly Property ForcedSynch As Boolean
        Set(value As Boolean)
            forceSynch = value
        End Set
    End Property

    Public WriteOnly Property SkyBitzInUse As Boolean
        Set(value As Boolean)
            _skyBitz = value
        End Set
    End Property

    ''' <summary>
    ''' The Object value is converted with CStr, so a value that cannot become a string throws
    ''' InvalidCastException.
    ''' </summary>
    Public WriteOnly Property vertraxConn As Object
        Set(value As Object)
            conn = CStr(value)
        End Set
    End Property

    Private Sub ButtonDone_Click(sender As Object, e As EventArgs) Handles ButtonDone.Click
        ' The map prompt appears only when mapping is enabled, the setting is on and the map file
        ' exists. The file opens only if the dialog returns OK.
        If Helpers.EnableMapping Then
            If My.Settings.ShowDeliveryMap Then
                If System.IO.File.Exists(My.Settings.MapLink) Then
                    Dim openMap As New ShowMap
                    With openMap
                        .StartPosition = FormStartPosition.CenterScreen
                        If .ShowDialog() = DialogResult.OK Then
                            System.Diagnostics.Process.Start(My.Settings.MapLink)
                        End If
                    End With

                End If
            End If

        End If
        ' OK is returned only for a forced synch that has completed. Every other close returns
        ' Cancel.
        If forceSynch Then
            If forceSynchComplete Then
                _canClose = True
                DialogResult = DialogResult.OK
                Me.Close()
            Else
                Dim boxStyle As MessageBoxButtons = MessageBoxButtons.YesNo
                If MessageBox.Show("A Synch is required to proceed. Please click Yes to go back and run the synch.", "Full Synch Required. Synch Now?", boxStyle) = DialogResult.Yes Then
                    ' Answering Yes leaves the form open, so the user can run the synch.
                    _canClose = False
                Else
                    _canClose = True
                    DialogResult = DialogResult.Cancel
                    Me.Close()
                End If
            End If
        Else
            _canClose = True
            DialogResult = DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    Private Sub ButtonDownload_Click(sender As Object, e As EventArgs) Handles ButtonDownloadData.Click
        synchFiles()
    End Sub
End Class
