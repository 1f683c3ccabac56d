' Stands in for Vertrax's delivery listing (SmartConnect/servlet/extern/getDeliveries), which
' BelmeNia reaches through its setting VertraxDeliveriesURL. It answers the deliveries that
' account uoid made on selectedDate, kept as <folder>/vertrax/<uoid>/<yyyyMMdd>.xml, and nothing
' for a day without deliveries.
Module Vertrax

    Public Function Deliveries(context As HttpListenerContext) As String
        Dim day = Date.Parse(context.Request.QueryString("selectedDate"))
        Dim listing = Path.Combine(Root, "vertrax", context.Request.QueryString("uoid"), day.ToString("yyyyMMdd") & ".xml")
        Return If(File.Exists(listing), File.ReadAllText(listing), "")
    End Function

End Module
