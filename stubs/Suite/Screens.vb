' The suite's screens that the main window opens and this program does not hold: each one a
' stand-in window (see StandIn), with the values the main window sets on it.

Namespace Global.Grain
    Public Class AlienRFID : Inherits StandIn : End Class
    Public Class ArchiveData : Inherits StandIn : End Class
    Public Class AutoMTW : Inherits StandIn
        Public CropMoisture As Double
        Public CropTestWeight As Double
    End Class
    Public Class ExportData : Inherits StandIn : End Class
    Public Class FrequentHaulers : Inherits StandIn : End Class
    Public Class KahlerSettings : Inherits StandIn : End Class
    Public Class PitChooser : Inherits StandIn : End Class
    Public Class PitMonitor : Inherits StandIn : End Class
    Public Class ScaleInterface : Inherits StandIn
        Public ScaleNumber As Integer
    End Class
    Public Class ScaleTicketMaster : Inherits StandIn : End Class
    Public Class Settings : Inherits StandIn : End Class
    Public Class SettingsIPDisplays : Inherits StandIn : End Class
    Public Class TestInterface : Inherits StandIn : End Class
    Public Class UserData : Inherits StandIn : End Class
End Namespace

Namespace Global.CI
    Public Class CounterInvoicingV : Inherits StandIn
        Public BackgroundDataTransfer As DataCache.BackgroundDataTransfer
    End Class
    Public Class DeleteInvoice : Inherits StandIn : End Class
    Public Class EndShift : Inherits StandIn : End Class
    Public Class HotkeyManager : Inherits StandIn : End Class
    Public Class ResendTickets : Inherits StandIn : End Class
    Public Class ResetInvoiceKey : Inherits StandIn : End Class
    Public Class Settings : Inherits StandIn : End Class
    Public Class ShiftReport : Inherits StandIn : End Class
    Public Class WorkOrders : Inherits StandIn : End Class
    Public Class edgeBalances : Inherits StandIn
        Public siteName As String
        Public siteAddress As String
    End Class
End Namespace

Namespace Global.Passport
    Public Class CustomerExport : Inherits StandIn : End Class
    Public Class CustomerMaintenance : Inherits StandIn : End Class
    Public Class DepartmentFineLineCode : Inherits StandIn : End Class
    Public Class GasboyExport : Inherits StandIn : End Class
    Public Class PalmCustomerMaintenance : Inherits StandIn : End Class
    Public Class PalmItemExport : Inherits StandIn : End Class
    Public Class PalmSetup : Inherits StandIn : End Class
End Namespace

Namespace Global.Feed
    Public Class FeedOrderMaster : Inherits StandIn : End Class
    Public Class Settings : Inherits StandIn : End Class
End Namespace

Namespace Global.Agronomy
    Public Class AgronomyInterfaces : Inherits StandIn : End Class
    ''' <summary>
    ''' The suite's agronomy orders in their seed mode (Seed Orders); the blending orders are this
    ''' program's FertilizerBlending.
    ''' </summary>
    Public Class AgronomyOrders : Inherits StandIn
        Public Seed As Boolean
        Public BackgroundDataTransfer As DataCache.BackgroundDataTransfer
    End Class
    Public Class ContainerInspectionReport : Inherits StandIn : End Class
    Public Class ContainerReports : Inherits StandIn : End Class
    Public Class ContainerSettings : Inherits StandIn : End Class
    Public Class ContainerSync : Inherits StandIn : End Class
    Public Class ContainerTracking : Inherits StandIn : End Class
    Public Class FarmFieldManager : Inherits StandIn : End Class
    Public Class InterfaceIO : Inherits StandIn : End Class
    Public Class SeedOrder : Inherits StandIn : End Class
End Namespace

Namespace Global.DataCache
    ''' <summary>
    ''' The window of the suite's background transfers of tickets, payments, agronomy orders and
    ''' grain tickets from the cache; each flag tells that its transfer is running.
    ''' </summary>
    Public Class BackgroundDataTransfer : Inherits StandIn
        Public invoiceBusy As Boolean
        Public paymentBusy As Boolean
        Public agronomyBusy As Boolean
        Public agronomyFarmsBusy As Boolean
        Public agronomyImagesBusy As Boolean
        Public grainBusy As Boolean
    End Class
    Public Class EnhancedScaleInterface : Inherits StandIn
        Public ScaleNumber As Integer
    End Class
    Public Class EnhancedTestInterface : Inherits StandIn : End Class
    Public Class InitTransfer : Inherits StandIn : End Class
    Public Class SettingsScale : Inherits StandIn : End Class
    Public Class SupportFileSynch : Inherits StandIn
        Public AutoRun As Boolean
    End Class
End Namespace
