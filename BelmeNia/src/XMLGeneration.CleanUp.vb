''' <summary>
''' Clears the folders the XML requests and their printed pages are written to, when the main
''' window closes and the XML logs are not kept.
''' </summary>
Partial Public Class XMLGeneration

    ''' <summary>
    ''' Deletes the .emf page images in the folder.
    ''' </summary>
    Public Shared Sub CleanUpEMF(directory As String)
        For Each file In IO.Directory.GetFiles(directory, "*.emf")
            IO.File.Delete(file)
        Next
    End Sub

    ''' <summary>
    ''' Deletes the XML requests and responses in the folder. The overbad folder of failed
    ''' responses beneath it is kept.
    ''' </summary>
    Public Shared Sub CleanUpXML(directory As String)
        For Each file In IO.Directory.GetFiles(directory, "*.xml")
            IO.File.Delete(file)
        Next
    End Sub

End Class
