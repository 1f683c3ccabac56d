''' <summary>
''' Declares a class whose body here defines no fields, properties or methods.
''' </summary>
Public Class SOS
End Class
