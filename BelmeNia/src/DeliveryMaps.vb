' Lists the files in the maps folder beside the application in a ListView when the form loads,
' numbering them from 1. Double-clicking an entry opens that file with the shell's default handler
' for its type. If reading the folder fails, for example because it is missing, the error is
' swallowed and the list stays empty.
Imports System.IO

Public Class DeliveryMaps

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub DeliveryMaps_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GetFileList()
    End Sub

    Private Sub GetFileList()
        Try

            Dim d As New DirectoryInfo(String.Format("{0}/maps", My.Application.Info.DirectoryPath))
            Dim arr As FileInfo() = d.GetFiles()
            Dim info As FileInfo
            Dim i As Integer = 0
            For Each info In arr
                i += 1
                Dim lvi As New ListViewItem(New String() {i, info.Name, Nothing})
                ListViewMaps.Items.Add(lvi)
            Next info
            ListViewMaps.Refresh()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ListViewMaps_DoubleClick(sender As Object, e As EventArgs) Handles ListViewMaps.DoubleClick

        ' Sub-item 1 holds the file name written by GetFileList. The full path is rebuilt from the
        ' same folder rule.
        Dim fname As Object = ListViewMaps.FocusedItem.SubItems(1).Text



        System.Diagnostics.Process.Start(String.Format("{0}/maps/{1}", My.Application.Info.DirectoryPath, fname))


    End Sub

End Class
