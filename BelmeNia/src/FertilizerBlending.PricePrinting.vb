' Builds a printed price quote for the blend currently on the form and sends it to the printer.
' PrintPrice reads the account, farm, field, crop and price-level combos, the cost labels, and the
' rows of the Blend dataset's blend_detail table, and adds them row by row to a Document. Within a
' row, each cell but the last passes False as its final argument and the last passes True.
' Single-number Add calls separate the blocks, and Add calls with Pens.Gray draw rules from x 25
' to 775. Document.Print is reached only when every step before it succeeds, because the whole
' body sits inside a single Try.
Partial Public Class FertilizerBlending
   Inherits Form

   ''' <summary>
   ''' Assembles the quote from the current control values. Every cost figure is taken from the
   ''' label text the form already shows, so the printout matches the screen and no total is
   ''' recomputed here.
   ''' </summary>
   Private Sub PrintPrice()

      ' jL, jC and jR are shared on Helpers and passed to every Add below, so their alignments
      ' must be set before any text is added, and other code that uses these formats sees them
      ' changed.
      Helpers.jL.Alignment = StringAlignment.Near

      Helpers.jC.Alignment = StringAlignment.Center

      Helpers.jR.Alignment = StringAlignment.Far
      ' Holds the height given to the free-text comment block at the end. It is chosen from the
      ' comment's length.
      Dim Factor As Double
      Dim Doc As Document

      ' An exception from any lookup, conversion or Add call skips Doc.Print, so a partly built
      ' quote is never printed and the error goes to Helpers.ShowEx instead.
      Try

         ' PartyID stays 0 when no account is selected, and the logo branch tests for that 0 to
         ' leave out the customer block.
         Dim PartyID As Long
         If ComboAccount.SelectedIndex <> -1 Then
            PartyID = ComboAccount.SelectedValue
         End If

         Doc = New Document
         Doc.Add("PRICE QUOTE", Helpers.fCN10b, Brushes.Black, 25, 750, Helpers.fCN10b.GetHeight, Helpers.jC)
         Doc.Add(5)

         ' A logo path chooses between two header layouts. With a logo, the company lines stack on
         ' the left and Order # and Date sit beside the customer lines. Without a logo, Order #
         ' and Date sit beside the company name and location.
         If My.Settings.LogoPath <> Nothing Then
            Doc.AddImage(My.Settings.LogoPath, 575, 40, 200, 150)

            Dim CH As CompanyHeader
            ' The company header is always loaded with 0, whichever account is selected.
            CH = New CompanyHeader(0)

            With CH

               Doc.Add(.Name, Helpers.fCN10b, Brushes.Black, 25, Helpers.fCN10b.GetHeight, Helpers.jL, True)
               If .Location <> Nothing Then Doc.Add(.Location, Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, True)
               If .Address1 <> Nothing Then Doc.Add(.Address1, Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, True)
               If .Address2 <> Nothing Then Doc.Add(.Address2, Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, True)
               ' The three parts are joined with single spaces and then trimmed, so missing end
               ' parts leave no stray spaces. For example, an empty City with State "XX" and Zip
               ' "00000" gives " XX 00000", which trims to "XX 00000". An empty middle part still
               ' leaves a double space.
               If .City <> Nothing Or .State <> Nothing Or .Zip <> Nothing Then Doc.Add(Trim(.City & " " & .State & " " & .Zip), Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, True)
               If .Phone <> Nothing Then Doc.Add(.Phone, Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, True)

            End With

            Doc.Add(15)

            ' In the logo layout the customer block, including Order # and Date, is printed only
            ' when an account was chosen.
            If PartyID <> 0 Then
               Dim AI As AccountInfo
               AI = New AccountInfo(PartyID)

               ' These three cells form one row: the account number at x 25, the "Order #" label
               ' at 600, and the blend number right-aligned at 775. Only the last cell ends the
               ' row.
               Doc.Add("Account #" & PartyID, Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, False)
               Doc.Add("Order #", Helpers.fCN10, Brushes.Black, 600, Helpers.fCN10.GetHeight, Helpers.jL, False)
               Doc.Add(TextBlendNumber.Text, Helpers.fCN10, Brushes.Black, 775, Helpers.fCN10.GetHeight, Helpers.jR, True)

               ' A company name is preferred. Otherwise the trimmed first and last names are
               ' joined, and the outer Trim drops the space when one of them is empty.
               If AI.CompanyName <> Nothing Then Doc.Add(AI.CompanyName, Helpers.fCN10b, Brushes.Black, 25, Helpers.fCN10b.GetHeight, Helpers.jL, False) Else Doc.Add(Trim(AI.FirstName.Trim & " " & AI.LastName.Trim), Helpers.fCN10b, Brushes.Black, 25, Helpers.fCN10b.GetHeight, Helpers.jL, False)
               Doc.Add("Date", Helpers.fCN10, Brushes.Black, 600, Helpers.fCN10.GetHeight, Helpers.jL, False)
               Doc.Add(DateTimeOrder.Value.ToString("MM/dd/yyyy"), Helpers.fCN10, Brushes.Black, 775, Helpers.fCN10.GetHeight, Helpers.jR, True)
               If AI.Address1 <> Nothing Then Doc.Add(AI.Address1, Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, True)
               If AI.Address2 <> Nothing Then Doc.Add(AI.Address2, Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, True)
               If AI.City <> Nothing Or AI.State <> Nothing Or AI.Zip <> Nothing Then Doc.Add(Trim(AI.City & " " & AI.State & " " & AI.Zip), Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, True)

               ' A split group is shown only when one is selected: its value on one line and its
               ' display text in bold under it.
               If ComboSplitGroups.SelectedIndex <> -1 Then
                  Doc.Add(5)
                  Doc.Add("Split #" & ComboSplitGroups.SelectedValue, Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, True)
                  Doc.Add(ComboSplitGroups.Text, Helpers.fCN10b, Brushes.Black, 25, Helpers.fCN10b.GetHeight, Helpers.jL, True)
               End If

            End If
         Else

            Dim CH As CompanyHeader
            Dim AI As AccountInfo
            CH = New CompanyHeader(0)

            With CH

               ' Without a logo, the company name shares its row with Order #, and the first
               ' company line after it shares a row with Date. This is why only these two company
               ' cells pass False.
               Doc.Add(.Name, Helpers.fCN10b, Brushes.Black, 25, Helpers.fCN10b.GetHeight, Helpers.jL, False)
               Doc.Add("Order #", Helpers.fCN10, Brushes.Black, 600, Helpers.fCN10.GetHeight, Helpers.jL, False)
               Doc.Add(TextBlendNumber.Text, Helpers.fCN10, Brushes.Black, 775, Helpers.fCN10.GetHeight, Helpers.jR, True)
               Doc.Add("Date", Helpers.fCN10, Brushes.Black, 600, Helpers.fCN10.GetHeight, Helpers.jL, False)
               Doc.Add(DateTimeOrder.Value.ToString("MM/dd/yyyy"), Helpers.fCN10, Brushes.Black, 775, Helpers.fCN10.GetHeight, Helpers.jR, True)
               If .Location <> Nothing Then Doc.Add(.Location, Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, True)
               If .Address1 <> Nothing Then Doc.Add(.Address1, Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, True)
               If .Address2 <> Nothing Then Doc.Add(.Address2, Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, True)
               If .City <> Nothing Or .State <> Nothing Or .Zip <> Nothing Then Doc.Add(Trim(.City & " " & .State & " " & .Zip), Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, True)
               If .Phone <> Nothing Then Doc.Add(.Phone, Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, True)

            End With

            Doc.Add(15)

            ' In this layout the customer block is printed whether or not an account is selected,
            ' so here PartyID may still be 0.
            AI = New AccountInfo(PartyID)

            Doc.Add("Account #" & PartyID, Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, True)

            If AI.CompanyName <> Nothing Then Doc.Add(AI.CompanyName, Helpers.fCN10b, Brushes.Black, 25, Helpers.fCN10b.GetHeight, Helpers.jL, True) Else Doc.Add(Trim(AI.FirstName.Trim & " " & AI.LastName.Trim), Helpers.fCN10b, Brushes.Black, 25, Helpers.fCN10b.GetHeight, Helpers.jL, True)
            If AI.Address1 <> Nothing Then Doc.Add(AI.Address1, Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, True)
            If AI.Address2 <> Nothing Then Doc.Add(AI.Address2, Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, True)
            If AI.City <> Nothing Or AI.State <> Nothing Or AI.Zip <> Nothing Then Doc.Add(Trim(AI.City & " " & AI.State & " " & AI.Zip), Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, True)

            If ComboSplitGroups.SelectedIndex <> -1 Then
               Doc.Add(5)
               Doc.Add("Split #" & ComboSplitGroups.SelectedValue, Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, True)
               Doc.Add(ComboSplitGroups.Text, Helpers.fCN10b, Brushes.Black, 25, Helpers.fCN10b.GetHeight, Helpers.jL, True)
            End If

         End If

         Doc.Add(10)

         ' The field is printed from its combo only when a farm is selected. With no farm, both
         ' lines become blank underlines to be filled in by hand.
         If ComboFarm.SelectedIndex <> -1 Then
            Doc.Add("Farm      " & ComboFarm.SelectedValue & " " & ComboFarm.Text, Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, True)
            If ComboField.SelectedIndex <> -1 Then
               Doc.Add("Field     " & ComboField.SelectedValue & " " & ComboField.Text, Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, True)
            Else
               Doc.Add("Field      _________________", Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, True)
            End If

         Else
            ' These blank rows use fCN12's height instead of fCN10's, so they take more vertical
            ' room than the filled-in versions.
            Doc.Add("Farm       _________________", Helpers.fCN10, Brushes.Black, 25, Helpers.fCN12.GetHeight, Helpers.jL, True)
            Doc.Add("Field      _________________", Helpers.fCN10, Brushes.Black, 25, Helpers.fCN12.GetHeight, Helpers.jL, True)
         End If

         Doc.Add(5)

         ' The crop line shows the combo's SelectedValue, not its display text. The acres value
         ' comes from a member of the form.
         Doc.Add("Crop      " & ComboCrop.SelectedValue, Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, True)
         Doc.Add("Acres     " & acres, Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, True)

         Doc.Add(10)

         Doc.Add("Price Per Ton", Helpers.fCN10b, Brushes.Black, 25, Helpers.fCN10b.GetHeight, Helpers.jL, False)
         ' FormatNumber converts the label text to a number with two decimals, so text it cannot
         ' convert raises an exception and the Catch stops the print.
         Doc.Add("$ " & FormatNumber(LabelPricePerTon.Text, 2), Helpers.fCN10b, Brushes.Black, 250, Helpers.fCN10b.GetHeight, Helpers.jR, True)

         Doc.Add(10)

         Doc.Add("Total Cost", Helpers.fCN10b, Brushes.Black, 25, Helpers.fCN10b.GetHeight, Helpers.jL, False)
         ' Each of these rows holds two pairs: a total right-aligned at 250 and a per-acre label
         ' at 300, with its value right-aligned at 525.
         Doc.Add("$ " & FormatNumber(LabelTotalCost.Text, 2), Helpers.fCN10b, Brushes.Black, 250, Helpers.fCN10b.GetHeight, Helpers.jR, False)
         Doc.Add("Cost/Acre", Helpers.fCN10b, Brushes.Black, 300, Helpers.fCN10b.GetHeight, Helpers.jL, False)
         Doc.Add("$ " & FormatNumber(LabelPricePerAcre.Text, 2), Helpers.fCN10b, Brushes.Black, 525, Helpers.fCN10b.GetHeight, Helpers.jR, True)

         Doc.Add("Total Fert", Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, False)
         Doc.Add("$ " & FormatNumber(LabelFertCost.Text, 2), Helpers.fCN10, Brushes.Black, 250, Helpers.fCN10.GetHeight, Helpers.jR, False)
         Doc.Add("Fert/Acre", Helpers.fCN10, Brushes.Black, 300, Helpers.fCN10.GetHeight, Helpers.jL, False)
         Doc.Add("$ " & FormatNumber(LabelFertCostPerAcre.Text, 2), Helpers.fCN10, Brushes.Black, 525, Helpers.fCN10.GetHeight, Helpers.jR, True)

         Doc.Add("Total Chem", Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, False)
         Doc.Add("$ " & FormatNumber(LabelChemCost.Text, 2), Helpers.fCN10, Brushes.Black, 250, Helpers.fCN10.GetHeight, Helpers.jR, False)
         Doc.Add("Chem/Acre", Helpers.fCN10, Brushes.Black, 300, Helpers.fCN10.GetHeight, Helpers.jL, False)
         Doc.Add("$ " & FormatNumber(LabelChemCostPerAcre.Text, 2), Helpers.fCN10, Brushes.Black, 525, Helpers.fCN10.GetHeight, Helpers.jR, True)

         Doc.Add("Total Serv", Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, False)
         Doc.Add("$ " & FormatNumber(LabelServiceCost.Text, 2), Helpers.fCN10, Brushes.Black, 250, Helpers.fCN10.GetHeight, Helpers.jR, False)
         Doc.Add("Serv/Acre", Helpers.fCN10, Brushes.Black, 300, Helpers.fCN10.GetHeight, Helpers.jL, False)
         Doc.Add("$ " & FormatNumber(LabelServiceCostPerAcre.Text, 2), Helpers.fCN10, Brushes.Black, 525, Helpers.fCN10.GetHeight, Helpers.jR, True)

         If ComboPriceLevel.SelectedIndex <> -1 Then
            Doc.Add(5)
            ' For example, a selected value of 3 with the text "Retail" prints "Price Level: (3)
            ' Retail".
            Doc.Add("Price Level: " & String.Format("({0}) {1}", ComboPriceLevel.SelectedValue, ComboPriceLevel.Text), Helpers.fCN10b, Brushes.Black, 25, Helpers.fCN10b.GetHeight, Helpers.jL, True)
         End If

         Doc.Add(10)

         Doc.Add(Pens.Gray, 25, 775, 0)

         Doc.Add(5)
         ' The column heading spans two rows. The empty cells at x 350 keep the same five-cell
         ' layout the product rows use.
         Doc.Add("PRODUCT", Helpers.fCN10b, Brushes.Black, 25, Helpers.fCN10b.GetHeight, Helpers.jL, False)

         Doc.Add("", Helpers.fCN10b, Brushes.Black, 350, Helpers.fCN10b.GetHeight, Helpers.jR, False)
         Doc.Add("TOTAL", Helpers.fCN10b, Brushes.Black, 475, Helpers.fCN10b.GetHeight, Helpers.jR, False)
         Doc.Add("UNIT", Helpers.fCN10b, Brushes.Black, 625, Helpers.fCN10b.GetHeight, Helpers.jR, False)
         Doc.Add("TOTAL", Helpers.fCN10b, Brushes.Black, 775, Helpers.fCN10b.GetHeight, Helpers.jR, True)

         Doc.Add("DESCRIPTION", Helpers.fCN10b, Brushes.Black, 25, Helpers.fCN10b.GetHeight, Helpers.jL, False)

         Doc.Add("", Helpers.fCN10b, Brushes.Black, 350, Helpers.fCN10b.GetHeight, Helpers.jR, False)
         Doc.Add("QUANTITY", Helpers.fCN10b, Brushes.Black, 475, Helpers.fCN10b.GetHeight, Helpers.jR, False)
         Doc.Add("PRICE", Helpers.fCN10b, Brushes.Black, 625, Helpers.fCN10b.GetHeight, Helpers.jR, False)
         Doc.Add("AMOUNT", Helpers.fCN10b, Brushes.Black, 775, Helpers.fCN10b.GetHeight, Helpers.jR, True)

         Doc.Add(5)

         Doc.Add(Pens.Gray, 25, 775, 0)
         Doc.Add(5)

         ' This first pass only sets flags. The chemical and service headings are printed before
         ' their loops, so whether a section has any rows must be known first.
         Dim product_fertilizer As Boolean = False
         Dim product_chemical As Boolean = False
         Dim product_service As Boolean = False

         For Each dr As DataRow In Blend.Tables("blend_detail").Rows
            ' A row counts only when it is marked for use and has a nonzero quantity. The three
            ' printing loops below repeat this exact filter, so the headings stay in step with the
            ' rows printed.
            If dr("bd_use") = True And dr("bd_QS") <> 0 Then
               If dr("bd_code") = "F" Then product_fertilizer = True
               If dr("bd_code") = "C" Or dr("bd_code") = "A" Then product_chemical = True
               ' Any code other than F, C or A counts as a service, so a new code falls into the
               ' services section.
               If dr("bd_code") <> "F" And dr("bd_code") <> "C" And dr("bd_code") <> "A" Then product_service = True
            End If
         Next

         ' The table is read three times so the printout groups fertilizers first, then C and A
         ' chemicals, then services, each in table order. Fertilizer rows get no heading.
         For Each dr As DataRow In Blend.Tables("blend_detail").Rows

            If dr("bd_use") = True And dr("bd_QS") <> 0 Then
               ' FERTILIZER

               If dr("bd_code") = "F" Then
                  Doc.Add(dr("bd_desc"), Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10b.GetHeight, Helpers.jL, False)
                  Doc.Add("", Helpers.fCN10, Brushes.Black, 350, Helpers.fCN10b.GetHeight, Helpers.jR, False)
                  ' The quantity has two decimals, followed by the unit padded to four characters.
                  ' For example, bd_QS 12.5 with bd_US "T" gives "12.50" plus "   T", which is
                  ' "12.50   T".
                  Doc.Add(FormatNumber(dr("bd_QS"), 2) + CType(dr("bd_US"), String).PadLeft(4, " "), Helpers.fCN10, Brushes.Black, 475, Helpers.fCN10b.GetHeight, Helpers.jR, False)
                  ' The unit price keeps four decimals and the extended amount two. For example, a
                  ' price of 0.1234 times a quantity of 1000 is 123.4, printed "$ 123.40".
                  Doc.Add("$ " & FormatNumber(dr("bd_price"), 4), Helpers.fCN10b, Brushes.Black, 625, Helpers.fCN10b.GetHeight, Helpers.jR, False)
                  Doc.Add("$ " & FormatNumber(dr("bd_price") * dr("bd_QS"), 2), Helpers.fCN10b, Brushes.Black, 775, Helpers.fCN10b.GetHeight, Helpers.jR, True)


                  Doc.Add(5)
               End If
            End If
         Next dr

         ' The heading appears only if the first pass found at least one usable C or A row.
         If product_chemical Then
            Doc.Add("--- CHEMICALS ---", Helpers.fCN10b, Brushes.Black, 25, Helpers.fCN10b.GetHeight, Helpers.jL, True)
         End If

         For Each dr As DataRow In Blend.Tables("blend_detail").Rows

            If dr("bd_use") = True And dr("bd_QS") <> 0 Then

               'chemical
               If dr("bd_code") = "C" Or dr("bd_code") = "A" Then
                  Doc.Add(dr("bd_desc"), Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10b.GetHeight, Helpers.jL, False)
                  Doc.Add("", Helpers.fCN10, Brushes.Black, 350, Helpers.fCN10b.GetHeight, Helpers.jR, False)
                  ' Chemical rows use the same five cells as fertilizer rows, so the columns line
                  ' up across sections.
                  Doc.Add(FormatNumber(dr("bd_QS"), 2) + CType(dr("bd_US"), String).PadLeft(4, " "), Helpers.fCN10, Brushes.Black, 475, Helpers.fCN10b.GetHeight, Helpers.jR, False)
                  Doc.Add("$ " & FormatNumber(dr("bd_price"), 4), Helpers.fCN10b, Brushes.Black, 625, Helpers.fCN10b.GetHeight, Helpers.jR, False)
                  Doc.Add("$ " & FormatNumber(dr("bd_price") * dr("bd_QS"), 2), Helpers.fCN10b, Brushes.Black, 775, Helpers.fCN10b.GetHeight, Helpers.jR, True)
                  Doc.Add(5)
               End If
            End If
         Next dr

         ' The heading appears only if the first pass found a usable row whose code is not F, C or
         ' A.
         If product_service Then
            Doc.Add("--- SERVICES ---", Helpers.fCN10b, Brushes.Black, 25, Helpers.fCN10b.GetHeight, Helpers.jL, True)
         End If

         For Each dr As DataRow In Blend.Tables("blend_detail").Rows

            If dr("bd_use") = True And dr("bd_QS") <> 0 Then
               ' services
               If dr("bd_code") <> "F" And dr("bd_code") <> "C" And dr("bd_code") <> "A" Then
                  Doc.Add(dr("bd_desc"), Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10b.GetHeight, Helpers.jL, False)
                  Doc.Add("", Helpers.fCN10, Brushes.Black, 350, Helpers.fCN10b.GetHeight, Helpers.jR, False)
                  Doc.Add(FormatNumber(dr("bd_QS"), 2) + CType(dr("bd_US"), String).PadLeft(4, " "), Helpers.fCN10, Brushes.Black, 475, Helpers.fCN10b.GetHeight, Helpers.jR, False)
                  Doc.Add("$ " & FormatNumber(dr("bd_price"), 4), Helpers.fCN10b, Brushes.Black, 625, Helpers.fCN10b.GetHeight, Helpers.jR, False)
                  ' The amount is computed here from bd_price and bd_QS for each row, while the
                  ' summary totals above come from the form labels.
                  Doc.Add("$ " & FormatNumber(dr("bd_price") * dr("bd_QS"), 2), Helpers.fCN10b, Brushes.Black, 775, Helpers.fCN10b.GetHeight, Helpers.jR, True)
                  Doc.Add(5)

               End If
            End If
         Next dr

         Doc.Add(Pens.Gray, 25, 775, 0)
         Doc.Add(20)

         ' VB treats Nothing as an empty string in this comparison, so an empty comment box prints
         ' nothing.
         If TextComments4.Text <> Nothing Then

            ' The height grows in steps of 16 for each band of 85 characters, up to four bands.
            ' For example, a 100-character comment falls in the 86 to 170 band and gets 32.
            ' Anything over 255 characters is capped at 64.
            Select Case TextComments4.Text.Length
               Case Is <= 85
                  Factor = 16
               Case Is <= 170
                  Factor = 32
               Case Is <= 255
                  Factor = 48
               Case Is > 255
                  Factor = 64
            End Select

            ' This Add takes a width of 750 and the chosen height, so the comment fills a box 750
            ' wide instead of a single line.
            Doc.Add(TextComments4.Text, Helpers.fCN10, Brushes.Black, 25, 750, Factor, Helpers.jL)
            Doc.Add(5)
         End If

         ' Printing happens only after the whole layout has been added, as the last step inside
         ' the Try.
         Doc.Print(1, True, Nothing, False, False)
      Catch ex As Exception
         ' Failures are reported to the user here and not rethrown, so the caller of PrintPrice
         ' never sees the exception.
         Helpers.ShowEx(ex, False, Nothing)

      End Try

   End Sub

End Class
