' Sets up a print-selection form and sends blend documents to one or two printers. On load, both
' printer lists are filled from the installed printers, and the check boxes and copy counts are
' restored from saved settings. The CheckedChanged handlers then keep each copy box usable only
' while its document is ticked. The two Print overloads read the same boolean fields to pick
' documents, send every chosen job to Printer1 first, and repeat the set on Printer2 when dual
' printing is on.
Imports System.Drawing.Printing

Partial Public Class BlendPrinter
    Inherits System.Windows.Forms.Form

    Private Sub BlendPrinter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim tmpPrinter As String, vPrinter As String
        ' The PrintDocument is created only to read the system default printer name, and it is
        ' disposed when Load ends.
        Using aDoc As New PrintDocument()
            Try
                ' The second list is still filled when dual printing is off; it is only disabled.
                Me.ComboPrinter2.Enabled = My.Settings.AgronomyDualPrinters
                'make default local printer selected
                tmpPrinter = aDoc.PrinterSettings.PrinterName
                For Each vPrinter In PrinterSettings.InstalledPrinters
                    Me.ComboPrinter.Items.Add(vPrinter)
                    If vPrinter = tmpPrinter Then
                        Me.ComboPrinter.SelectedIndex = Me.ComboPrinter.Items.IndexOf(tmpPrinter)
                    End If
                    ' Because this test runs inside the loop, the saved printer wins whatever the
                    ' install order. With default A and saved B both installed, adding A reselects
                    ' A, but this check at once moves the selection back to B. In VB, comparing a
                    ' String to Nothing also treats an empty string as Nothing, so a blank setting
                    ' leaves the default selected.
                    If My.Settings.AgronomyLastPrinter1 <> Nothing AndAlso Me.ComboPrinter.Items.Contains(My.Settings.AgronomyLastPrinter1) Then
                        Me.ComboPrinter.SelectedIndex = Me.ComboPrinter.Items.IndexOf(My.Settings.AgronomyLastPrinter1)
                    End If
                Next vPrinter

                For Each vPrinter In PrinterSettings.InstalledPrinters
                    Me.ComboPrinter2.Items.Add(vPrinter)
                    If vPrinter = tmpPrinter Then
                        Me.ComboPrinter2.SelectedIndex = Me.ComboPrinter2.Items.IndexOf(tmpPrinter)
                    End If
                    If My.Settings.AgronomyLastPrinter2 <> Nothing AndAlso Me.ComboPrinter2.Items.Contains(My.Settings.AgronomyLastPrinter2) Then
                        Me.ComboPrinter2.SelectedIndex = Me.ComboPrinter2.Items.IndexOf(My.Settings.AgronomyLastPrinter2)
                    End If
                Next vPrinter
                ' Setting Checked raises CheckedChanged only when the value actually changes. So
                ' the copy boxes' enabled state follows the saved flags only when those differ
                ' from the current state.
                Me.CheckBlend.Checked = My.Settings.BlendPrintBlend
                Me.CheckSpray.Checked = My.Settings.BlendPrintSpray
                Me.CheckShip.Checked = My.Settings.BlendPrintShip
                Me.CheckNoGA.Checked = My.Settings.BlendNoPrintGA
                Me.TextBlendCopy.Text = My.Settings.BlendPrintBlendCopies
                Me.TextSprayCopy.Text = My.Settings.BlendPrintSprayCopies
                Me.TextShipCopy.Text = My.Settings.BlendPrintShipCopies

                Me.CheckAgLogic.Enabled = My.Settings.AgLogicInUse ' my.setting for boolean check for aglogic
                Me.CheckAgLogic.Checked = My.Settings.AgLogicInUse

            Catch ex As Exception
                ShowEx(ex, False, Nothing)
            End Try
        End Using
    End Sub

    Private Sub CheckBlend_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBlend.CheckedChanged
        Me.TextBlendCopy.Enabled = Me.CheckBlend.Checked
        ' Ties NoGA availability to the blend check box, since Print passes bCheckNoGA only to the
        ' PrintBSE and PrintFBS calls.
        Me.CheckNoGA.Enabled = Me.CheckBlend.Checked
    End Sub

    Private Sub CheckShip_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckShip.CheckedChanged
        Me.TextShipCopy.Enabled = Me.CheckShip.Checked
    End Sub

    Private Sub CheckSpray_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckSpray.CheckedChanged
        Me.TextSprayCopy.Enabled = Me.CheckSpray.Checked
    End Sub

    ''' <summary>
    ''' Uses the form's blend, acct and lbs fields. An exception from any job is shown and skips
    ''' every later job, including all Printer2 copies.
    ''' </summary>
    Private Sub Print()
        Try
            If bCheckBlend Then PrintBSE(Me.blend, Me.acct, Me.lbs, Me.bCheckNoGA, Me.Printer1)
            If bCheckBlendMultiple Then PrintFBS(Me.blend, Me.acct, Me.lbs, Me.bCheckNoGA, Me.factors, Me.Printer1)
            If bCheckSpray Then PrintSWO(Me.blend, Me.acct, Me.Printer1)
            If bCheckShip Then PrintSHP(Me.blend, Me.acct, Me.Printer1)
            If bCheckFullPageMap Then PrintFPM(Me.blend, Me.acct, Me.Printer1)

            ' Printer2 gets the same documents in the same order, but only after all Printer1 jobs
            ' have finished.
            If bCheckDualPrinters Then
                If bCheckBlend Then PrintBSE(Me.blend, Me.acct, Me.lbs, Me.bCheckNoGA, Me.Printer2)
                If bCheckBlendMultiple Then PrintFBS(Me.blend, Me.acct, Me.lbs, Me.bCheckNoGA, Me.factors, Me.Printer2)
                If bCheckSpray Then PrintSWO(Me.blend, Me.acct, Me.Printer2)
                If bCheckShip Then PrintSHP(Me.blend, Me.acct, Me.Printer2)
                If bCheckFullPageMap Then PrintFPM(Me.blend, Me.acct, Me.Printer2)
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same dispatch as the parameterless overload, but b, a and p take the place of blend, acct
    ''' and lbs. factors, bCheckNoGA and both printers still come from fields.
    ''' </summary>
    Private Sub Print(ByVal b As Int64, ByVal a As Int64, ByVal p As Integer)
        Try
            If bCheckBlend Then PrintBSE(b, a, p, Me.bCheckNoGA, Me.Printer1)
            If bCheckBlendMultiple Then PrintFBS(b, a, p, Me.bCheckNoGA, Me.factors, Me.Printer1)
            If bCheckSpray Then PrintSWO(b, a, Me.Printer1)
            If bCheckShip Then PrintSHP(b, a, Me.Printer1)
            If bCheckFullPageMap Then PrintFPM(b, a, Me.Printer1)

            If bCheckDualPrinters Then
                If bCheckBlend Then PrintBSE(b, a, p, Me.bCheckNoGA, Me.Printer2)
                If bCheckBlendMultiple Then PrintFBS(b, a, p, Me.bCheckNoGA, Me.factors, Me.Printer2)
                If bCheckSpray Then PrintSWO(b, a, Me.Printer2)
                If bCheckShip Then PrintSHP(b, a, Me.Printer2)
                If bCheckFullPageMap Then PrintFPM(b, a, Me.Printer2)
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub
End Class
