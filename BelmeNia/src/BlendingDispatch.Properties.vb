' Callers pass settings in through the write-only properties Chooser and Loc, and read results
' back through the read-only properties, which return private fields. The Load handler prepares a
' two-column lc table, loads misc data and the farm list, and resets the three filter combos. It
' then enables the dispatch menu items from settings, starts the Kahler and Murray import timers
' with an immediate import and upload, and finally loads blends for the chosen filters. Any
' exception during loading is passed to Helpers.ShowEx.
Imports Microsoft.Win32
Imports System.IO.Ports
Imports System.Threading
Imports LineControls
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports Microsoft.VisualBasic.Interaction

Partial Public Class BlendingDispatch
    Inherits System.Windows.Forms.Form

    Friend WithEvents TimerMurray As System.Windows.Forms.Timer

    ''' <summary>
    ''' Load reads choose, so this must be set before the form is shown to have any effect.
    ''' </summary>
    Public WriteOnly Property Chooser() As Boolean
        Set(ByVal value As Boolean)
            choose = value
        End Set
    End Property

    Public WriteOnly Property Loc() As Integer
        Set(ByVal value As Integer)
            iLoc = value
        End Set
    End Property

    Public ReadOnly Property Account() As Integer
        Get
            Return (lAcct)
        End Get
    End Property

    Public ReadOnly Property Blend() As Long
        Get
            Return (lBlend)
        End Get
    End Property

    Public ReadOnly Property Machine() As String
        Get
            Return (lMachine)
        End Get
    End Property

    Public ReadOnly Property Oper() As Integer
        Get
            Return (lOperator)
        End Get
    End Property

    Public ReadOnly Property Tender() As String
        Get
            Return (sTender)
        End Get
    End Property

    Private Sub BlendingDispatch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            dtLC.Columns.Add("lc_loc")
            dtLC.Columns.Add("lc_desc")

            GetMiscData()

            ' The farm list is filled before the filters are set, so it is ready before blends
            ' load below.
            Me.Farm_masterTableAdapter.Fill(Me.data.farm_master)
            ComboCreated.SelectedIndex = 0
            ComboStatus.SelectedIndex = 0
            ComboBlendType.SelectedIndex = 0

            ' When choose is True, the status filter starts at index 2 instead of the default 0
            ' set just above.
            If choose = True Then
                ComboStatus.SelectedIndex = 2
            End If

            If My.Settings.BlendAllowDispatch = True Then
                MarkAsBlendedToolStripMenuItem.Enabled = True
                ScheduleToolStripMenuItem.Enabled = True
                SchedulePrintToolStripMenuItem.Enabled = True
                UnscheduleToolStripMenuItem.Enabled = True
                DeleteToolStripMenuItem.Enabled = True
            Else
                MarkAsBlendedToolStripMenuItem.Enabled = False
                ScheduleToolStripMenuItem.Enabled = False
                SchedulePrintToolStripMenuItem.Enabled = False
                UnscheduleToolStripMenuItem.Enabled = False
                DeleteToolStripMenuItem.Enabled = False
            End If

            ' Marking as blended therefore stays enabled even when BlendAllowDispatch is False.
            MarkAsBlendedToolStripMenuItem.Enabled = True

            ' The import and upload run once right away, so the data does not wait for the first
            ' timer tick.
            If My.Settings.KahlerInUse = True And My.Settings.KahlerMonitorImport = True Then
                TimerKahler.Start()
                AgronomyHelpers.ImportKahler()
                AgronomyHelpers.UploadAgronomy()
            End If

            ' If both Kahler and Murray monitoring are on, UploadAgronomy runs twice during
            ' loading.
            If My.Settings.MurrayInUse = True And My.Settings.MurrayMonitorImport = True Then
                TimerMurray.Start()
                AgronomyHelpers.ImportMurray()
                AgronomyHelpers.UploadAgronomy()
            End If

            ' An exception in any earlier step jumps to the Catch, leaving loaded False and
            ' skipping the blend load.
            loaded = True

            LoadBlends(ComboCreated.SelectedIndex, ComboStatus.SelectedIndex, ComboBlendType.SelectedIndex)

        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try

    End Sub

End Class
