Imports System.Xml

''' <summary>
''' The parts every request to the iSeries XML service starts with. A request is a SOAP envelope
''' whose header names the activity asked for, and whose body holds one AGVREQUEST element for the
''' library the request works on.
''' </summary>
Public Class XMLGeneration

    ''' <summary>
    ''' Writes the envelope's SOAP header, naming the activity (for example "MidcomInvoice" or
    ''' "CustomerInquiry"). Call it right after the envelope is opened.
    ''' </summary>
    Public Shared Sub XMLHeader(ByVal writer As XmlWriter, ByVal activity As String)
        writer.WriteStartElement("SOAP-ENV:Header")
        writer.WriteElementString("Service", "eAldeRiaRequest")
        writer.WriteElementString("Activity", activity)
        writer.WriteElementString("SourceSystem", "BelmeNia")
        writer.WriteElementString("Locale", "en_US")
        writer.WriteEndElement()
    End Sub

    ''' <summary>
    ''' Writes the request's version and vendor on the AGVREQUEST element just opened, and the
    ''' library it works on. A version or vendor of Nothing writes the service's current ones.
    ''' </summary>
    Public Shared Sub XMLRequestHeader(ByVal writer As XmlWriter, ByVal library As String, ByVal version As String, ByVal vendor As String)
        writer.WriteAttributeString("version", If(version, "v1.0.0"))
        writer.WriteAttributeString("vendor", If(vendor, "AldeRia"))
        writer.WriteElementString("RequestLibrary", library)
    End Sub

End Class
