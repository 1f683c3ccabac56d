''' <summary>
''' Offers the delivery map when the synch window closes: View Map answers OK, No
''' answers Cancel.
''' </summary>
Public Class ShowMap

End Class
