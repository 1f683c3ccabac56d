' Declares the SOS class in the Zuerst namespace; its body is empty.
Imports BelmeNia
Namespace Global.Zuerst
Public Class SOS

End Class
End Namespace
