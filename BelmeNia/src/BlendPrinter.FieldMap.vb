' Builds and prints a one-page field map for a blend. The blend row is looked up by blend and
' account. The header has a centered title, an optional logo, and the account's name and address.
' Farm and field descriptions come next, with the field's main map image below them. Each farm and
' field row is found by filling its table for the account and then searching on a composite key.
' The page goes to the named printer only when a map image was placed, and any error is reported
' through ShowEx.
Imports BelmeNia.Helpers

Partial Public Class BlendPrinter
    Inherits System.Windows.Forms.Form

    Private Sub PrintFPM(ByVal blend As Long, ByVal account As Long, ByVal printer As String)
        Dim ta As New data.blend_masterDataTable
        Dim tf As New data.farm_masterDataTable
        Dim tfld As New data.field_masterDataTable

        Dim bta As New dataTableAdapters.blend_masterTableAdapter
        Dim tfm As New dataTableAdapters.farm_masterTableAdapter
        Dim tfd As New dataTableAdapters.field_masterTableAdapter
        Dim tfi As New dataTableAdapters.field_imagesTableAdapter

        ' These shared formats must be set before the Add calls below, which pass them for left,
        ' centered and right text.
        jL.Alignment = StringAlignment.Near
        jC.Alignment = StringAlignment.Center
        jR.Alignment = StringAlignment.Far

        Dim rBlend As data.blend_masterRow
        Dim rFarm As data.farm_masterRow
        Dim rFld As data.field_masterRow

        Dim mDoc As Document

        Dim AccountInfo As AccountInfo

        Dim bHasMap As Boolean

        Try
            bta.Fill_Blend_Account(ta, blend, account)
            tfm.Fill_Account(tf, account)
            ' The key values must follow the table's primary-key column order. If no row matches,
            ' Find returns Nothing and the member access below throws into the Catch.
            rBlend = ta.Rows.Find({blend, account})
            mDoc = New Document
            mDoc.Add("FULL PAGE MAP", fCN10b, Brushes.Black, 25, 750, fCN10b.GetHeight, jC)
            mDoc.Add(5)
            ' The logo sits at a fixed spot on the right of the header, at x 575 and y 40, sized
            ' 200 by 150.
            If My.Settings.LogoPath <> Nothing Then mDoc.AddImage(My.Settings.LogoPath, 575, 40, 200, 150)
            AccountInfo = New AccountInfo(account)
            mDoc.Add("Account #" & account, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
            If AccountInfo.CompanyName <> Nothing Then
                mDoc.Add(AccountInfo.CompanyName, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
            Else
                ' The outer Trim drops the joining space when one part is empty. For example, ""
                ' and "Smith" give " Smith", which becomes "Smith".
                mDoc.Add(Trim(AccountInfo.FirstName.Trim & " " & AccountInfo.LastName.Trim), fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
            End If
            If AccountInfo.Address1 <> Nothing Then mDoc.Add(AccountInfo.Address1, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
            If AccountInfo.Address2 <> Nothing Then mDoc.Add(AccountInfo.Address2, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
            ' The line prints when any part is present. Trim strips the spaces left by missing
            ' parts: City "", State "IA" and Zip "" give " IA ", which becomes "IA".
            If AccountInfo.City <> Nothing Or AccountInfo.State <> Nothing Or AccountInfo.Zip <> Nothing Then _
                mDoc.Add(Trim(AccountInfo.City & " " & AccountInfo.State & " " & AccountInfo.Zip), fCN10, _
                         Brushes.Black, 25, fCN10.GetHeight, jL, True)
            mDoc.Add(15)
            ' The farm line, field line and map are reached only when the blend names a farm. The
            ' field and map also need a field.
            If rBlend.bm_farm <> Nothing Then
                tfm.Fill_Account(tf, rBlend.bm_account)
                rFarm = tf.Rows.Find({rBlend.bm_farm, rBlend.bm_account})
                ' This setting decides whether the farm ID is printed before its description.
                If My.Settings.BlendPrintFarmFieldID Then _
                mDoc.Add("Farm      " & rBlend.bm_farm & " " & rFarm.fm_desc, fCN10, Brushes.Black, 25, _
                         fCN10.GetHeight, jL, True) _
                    Else mDoc.Add("Farm      " & rFarm.fm_desc, fCN10, Brushes.Black, 25, _
                                  fCN10.GetHeight, jL, True)
                If rBlend.bm_field <> Nothing Then
                    tfd.Fill_Account_Farm(tfld, rBlend.bm_account, rBlend.bm_farm)
                    ' The key order here is field, farm, account.
                    rFld = tfld.Rows.Find({rBlend.bm_field, rBlend.bm_farm, rBlend.bm_account})
                    If My.Settings.BlendPrintFarmFieldID Then _
                    mDoc.Add("Field     " & rBlend.bm_field & " " & rFld.fd_desc1, fCN10, _
                             Brushes.Black, 25, _
                             fCN10.GetHeight, jL, True) _
                        Else mDoc.Add("Field     " & rFld.fd_desc1, fCN10, _
                                      Brushes.Black, 25, _
                                      fCN10.GetHeight, jL, True)
                    'Main field map image
                    If tfi.FieldImage(account, rFld.fd_farm, rFld.fd_field, 1) <> Nothing Then
                        ' The base folder is either the agronomy share or root, followed by the
                        ' account subfolder and the image file name for index 1. The image is
                        ' placed below the header at 25, 185, sized 750 by 750.
                        If bFromServer Then _
                        mDoc.AddImage(String.Format("{0}\{1}\{2}", My.Settings.AgronomyFileShare, account, _
                                                    tfi.FieldImage(account, rFld.fd_farm, rFld.fd_field, 1)), 25, 185, 750, 750) _
                            Else _
                            mDoc.AddImage(String.Format("{0}\{1}\{2}", root, account, _
                                                        tfi.FieldImage(account, rFld.fd_farm, rFld.fd_field, 1)), 25, 185, 750, 750)
                        bHasMap = True
                    End If
                End If
            End If
            ' Printing depends only on bHasMap, so a blend with no farm, no field or no image
            ' prints nothing.
            If bHasMap Then mDoc.Print(1, False, printer, False, False)
        Catch ex As Exception
            ShowEx(ex, True, Nothing)
        Finally
            ' The Finally block runs after both success and failure.
            ta.Dispose()
            bta.Dispose()
            tfm.Dispose()
            tfd.Dispose()
            tfi.Dispose()
            mDoc = Nothing
            AccountInfo = Nothing
        End Try
    End Sub

End Class
