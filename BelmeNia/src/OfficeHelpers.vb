' Turns packed numeric dates and times into slash- and colon-separated text, switches the Windows
' default printer to a fixed printer and back, sets a library on an OleDb connection through a
' stored procedure, builds a map request URL from delivery rows, and draws and prints a propane
' system test form for one account and tank. The only state shared between these routines is
' My.Settings: SetDefaultPrinter stores the old default in DftPrt on its True call and reads it
' back on its False call, so the calls must come in that order. The formatters and the printer
' switch pass exceptions to ShowEx, LeakTestForm discards them, and uasetlibl and CreateDriverMap
' let them reach the caller.
Imports LineControls
Module OfficeHelpers
  ''' <summary>
  ''' Reads the decimal digits of iDate by position. Eight digits are year, month, day: 12345678
  ''' gives "56/78/1234". Seven digits are month, day, year with a one-digit month that gets a zero
  ''' added: 1234567 gives "01/23/4567". Any other length gives Nothing. The digits are only
  ''' rearranged and are never checked as a calendar date.
  ''' </summary>
  Function oDate(ByVal iDate As Long) As String
    Dim iMonth, iDay, iYear As String
    Dim sDate As String = Nothing
    Dim oReturn As String = Nothing
    Try
      ' A Long keeps no leading zeros, so a month-first value with a month below 10 arrives as
      ' seven digits. Mid works on the Long's text through VB's implicit conversion, so the digit
      ' count alone picks the layout.
      Select Case iDate.ToString.Length
        Case 8
          iDay = Mid(iDate, 7, 2)
          iMonth = Mid(iDate, 5, 2)
          iYear = Mid(iDate, 1, 4)
          sDate = String.Format("{0}/{1}/{2}", iMonth, iDay, iYear)
        Case 7
          iMonth = "0" & Mid(iDate, 1, 1)
          iDay = Mid(iDate, 2, 2)
          iYear = Mid(iDate, 4, 4)
          sDate = String.Format("{0}/{1}/{2}", iMonth, iDay, iYear)
        Case Else
          sDate = Nothing
      End Select
      oReturn = sDate
    Catch ex As Exception
      ' oReturn is still Nothing when Mid or Format throws, so after ShowEx runs the caller
      ' receives Nothing.
      ShowEx(ex, False, Nothing)
    End Try

    Return oReturn
  End Function
  ''' <summary>
  ''' Uses the same positional split for times. Six digits are hhmmss, so 123456 gives "12:34:56".
  ''' Five digits get a zero-padded hour, so 12345 gives "01:23:45". Shorter values such as 512 fall
  ''' to Case Else and give Nothing. No digit group is range-checked.
  ''' </summary>
  Function oTime(ByVal iTime As Long) As String
    Dim iHour, iMinute, iSecond As String
    Try
      Select Case iTime.ToString.Length
        Case 6
          iHour = Mid(iTime, 1, 2)
          iMinute = Mid(iTime, 3, 2)
          iSecond = Mid(iTime, 5, 2)
          Return String.Format("{0}:{1}:{2}", iHour, iMinute, iSecond)
        Case 5
          iHour = "0" & Mid(iTime, 1, 1)
          iMinute = Mid(iTime, 2, 2)
          iSecond = Mid(iTime, 4, 2)
          Return String.Format("{0}:{1}:{2}", iHour, iMinute, iSecond)
        Case Else
          Return Nothing
      End Select
    Catch ex As Exception
      ShowEx(ex, False, Nothing)
    End Try
    ' This line is reached only after an exception, because every Case above returns.
    Return Nothing
  End Function
  ''' <summary>
  ''' Accepts exactly 14 digits laid out as year, month, day, hour, minute, second and returns
  ''' "MM/DD/YYYY hh:mm:ss". For example, 12345678901234 gives "56/78/1234 90:12:34". Unlike oDate
  ''' there is no padded shorter form, so a 13-digit value returns Nothing.
  ''' </summary>
  Function oDateTime(ByVal iDateTime As Long) As String
    Dim iMonth, iDay, iYear As String
    Dim iHour, iMinute, iSecond As String
    Dim sValue As String
    Try
      If iDateTime.ToString.Length() = 14 Then
        iDay = Mid(iDateTime, 7, 2)
        iMonth = Mid(iDateTime, 5, 2)
        iYear = Mid(iDateTime, 1, 4)
        iHour = Mid(iDateTime, 9, 2)
        iMinute = Mid(iDateTime, 11, 2)
        iSecond = Mid(iDateTime, 13, 2)
        sValue = String.Format("{0}/{1}/{2} {3}:{4}:{5}", iMonth, iDay, iYear, iHour, iMinute, iSecond)
      Else
        sValue = Nothing
      End If
      Return sValue
    Catch ex As Exception
      ShowEx(ex, False, Nothing)
    End Try
    ' This line is reached only after an exception, because both branches above end at Return
    ' sValue.
    Return Nothing
  End Function
  ''' <summary>
  ''' With print True, records the current default printer in My.Settings.DftPrt and then makes
  ''' PrinterName the Windows default through printui.dll's /y switch. With False, restores whatever
  ''' name DftPrt holds, so a False call with no earlier True call restores a stale or empty
  ''' setting.
  ''' </summary>
  Public Sub SetDefaultPrinter(ByVal print As Boolean)
    Dim dft As Printing.PrinterSettings
    Dim PrinterName As String
    Try
      PrinterName = "Win2PDF"
      If print Then
        ' A new PrinterSettings starts out on the system default printer, so its PrinterName is
        ' the one to restore later. It has to be read before the Shell call below changes the
        ' default.
        dft = New Printing.PrinterSettings
        My.Settings.DftPrt = dft.PrinterName
        ' Shell starts rundll32 without waiting for it to finish by default, so the new default
        ' printer may not be in effect at the moment this Sub returns.
        Shell(String.Format("rundll32 printui.dll,PrintUIEntry /y /n ""{0}""", PrinterName))
      Else
        Shell(String.Format("rundll32 printui.dll,PrintUIEntry /y /n ""{0}""", My.Settings.DftPrt))
      End If
    Catch ex As Exception
      ShowEx(ex, False, Nothing)
    End Try

  End Sub
  ''' <summary>
  ''' Sends one uppercase character, the third character of My.Settings.iSeriesLib, to the
  ''' qusrsys.uasetlibl procedure on the caller's open connection. It returns the same oConn so the
  ''' call can be chained. There is no Try, so a setting shorter than three characters (Substring
  ''' throws) or a failing CALL surfaces to the caller.
  ''' </summary>
  Public Function uasetlibl(ByVal conn As oConn)
    Dim [Lib] As String = My.Settings.iSeriesLib.Substring(2, 1)
    Dim cmd As String = "CALL qusrsys.uasetlibl(?)"
    Dim comm As New System.Data.OleDb.OleDbCommand(cmd, conn.Connection)
    comm.Connection = conn.Connection
    comm.CommandText = cmd
    ' OleDb binds ? markers by position, not by name, so "@lib" is only a label and this single
    ' Char(1) parameter fills the one marker in the CALL text.
    comm.Parameters.Add("@lib", System.Data.OleDb.OleDbType.Char, 1).Value = [Lib].ToUpper()
    comm.Prepare()
    comm.ExecuteNonQuery()
    Return conn
  End Function
  ''' <summary>
  ''' Turns delivery rows with columns LAT, long and cno into one map request URL. The first row
  ''' becomes the start point, the second row the end point, and each later row a waypoint, each
  ''' labelled with its URL-encoded cno. The driver number appears only in the encoded caption ph.
  ''' The result is an untyped Object holding either the URL or the string "FALSE".
  ''' </summary>
  Public Function CreateDriverMap(ByVal driver As Long, ByVal dt As DataTable)
    Dim mapurl As New System.Text.StringBuilder
    mapurl.Append("http://genmap.example:10088/GenMap/GenMap.php?ph=")
    Dim flag As String = Nothing
    Dim ph As String = URLEncode(String.Format("Driver deliveries for driver {0}", driver))
    mapurl.Append(ph)
    For Each r As DataRow In dt.Rows
      ' The first row is detected by comparing the whole builder with base plus caption, which
      ' matches only while nothing has been appended after ph.
      If mapurl.ToString = "http://genmap.example:10088/GenMap/GenMap.php?ph=" & ph Then
        mapurl.Append(String.Format("&slat={0}&slong={1}&sdesc=", r("LAT"), r("long")))
        mapurl.Append(URLEncode(r("cno")))
        ' flag records that the start point is written, so the next row must become the end point.
        flag = "Destination"
      Else
        If flag = "Destination" Then
          mapurl.Append(String.Format("&elat={0}&elong={1}&edesc=", r("LAT"), r("long")))
          mapurl.Append(URLEncode(r("cno")))
          ' wp= is opened right after the end point, so with exactly two rows the URL ends in an
          ' empty wp parameter.
          mapurl.Append("&wp=")
          flag = Nothing
        Else
          ' A trailing = means no waypoint has been written yet, so the first waypoint goes in
          ' bare and each later one is preceded by "/". For rows with cno A, B, C and D, the URL
          ' gets sdesc=A, edesc=B and wp=latC:longC:C/latD:longD:D.
          If mapurl.ToString.EndsWith("=") Then
            mapurl.Append(String.Format("{0}:{1}:", r("LAT"), r("long")))
            mapurl.Append(URLEncode(r("cno")))
          Else
            mapurl.Append(String.Format("/{0}:{1}:", r("LAT"), r("long")))
            mapurl.Append(URLEncode(r("cno")))
          End If
        End If
      End If

    Next

    ' The builder still equals base plus caption only when the loop appended nothing, meaning dt
    ' had no rows; that case returns the text "FALSE".
    If mapurl.ToString = "http://genmap.example:10088/GenMap/GenMap.php?ph=" & ph Then Return "FALSE"
    Return mapurl.ToString
  End Function

  ''' <summary>
  ''' Lays out a propane system test form on a Document using fixed coordinates and then prints it.
  ''' The form has header check boxes, customer and tank details, an appliance grid, pressure and
  ''' flow test blanks, wrapped terms text, regulator fields and signature boxes. Only the customer
  ''' name, account, address, tank and fuel types, capacity, serial number, sequence, CoName and
  ''' GasCheckTerms come from data; everything else is left blank for hand entry. The method returns
  ''' Nothing in every case.
  ''' </summary>
  Public Function LeakTestForm(ByVal acct As Long, ByVal tankSeq As Long)
    Dim oLeak As New Document
    Try
      ' A new oConn is created here and handed to oTank, which loads the tank by account and
      ' sequence. tankSeq is narrowed with CInt, so a value beyond Integer range throws before
      ' anything prints.
      Dim conn As New oConn
      Dim cust As New AccountInfo(acct)
      Dim tank As New oTank(conn, acct, CInt(tankSeq))
      oLeak.AddText(My.Settings.CoName.Trim, fCN12b, Brushes.Black, 34, 32, jL)
      oLeak.AddText("Propane System Test Form", fCN12b, Brushes.Black, 285, 32, jC)
      oLeak.AddRectangle(Pens.Black, 36, 65, 8, 8)
      oLeak.AddText("New Customer", fCN8, Brushes.Black, 47, 65, jL)
      oLeak.AddRectangle(Pens.Black, 147, 65, 8, 8)
      oLeak.AddText("Out of Gas", fCN8, Brushes.Black, 158, 65, jL)
      oLeak.AddRectangle(Pens.Black, 250, 65, 8, 8)
      oLeak.AddText("Suspected Leak", fCN8, Brushes.Black, 265, 65, jL)
      oLeak.AddRectangle(Pens.Black, 374, 65, 8, 8)
      oLeak.AddText("Interruption of Service", fCN8, Brushes.Black, 385, 65, jL)
      oLeak.AddRectangle(Pens.Black, 555, 65, 8, 8)
      oLeak.AddText("Retest", fCN8, Brushes.Black, 565, 65, jL)
      oLeak.AddRectangle(Pens.Black, 635, 32, 165, 230)
      oLeak.AddText("Check All That Apply:", fCN8, Brushes.Black, 640, 36, jL)
      oLeak.AddRectangle(Pens.Black, 645, 50, 8, 8)
      oLeak.AddText("Left Consumer", fCN8, Brushes.Black, 655, 53, jR)
      oLeak.AddText("Saftey Information", fCN8, Brushes.Black, 655, 65, jR)
      oLeak.AddRectangle(Pens.Black, 645, 90, 8, 8)
      oLeak.AddText("Your System is Free", fCN8, Brushes.Black, 655, 93, jR)
      oLeak.AddText("of Leaks", fCN8, Brushes.Black, 685, 105, jR)
      oLeak.AddRectangle(Pens.Black, 645, 130, 8, 8)
      oLeak.AddText("Your System was", fCN8, Brushes.Black, 655, 133, jR)
      oLeak.AddText("Repaired and is", fCN8, Brushes.Black, 655, 145, jR)
      oLeak.AddText("Now Free of Leaks", fCN8, Brushes.Black, 655, 157, jR)
      oLeak.AddRectangle(Pens.Black, 645, 182, 8, 8)
      oLeak.AddText("Your System iS RED", fCN8, Brushes.Black, 655, 185, jR)
      oLeak.AddText("TAGGED. Please", fCN8, Brushes.Black, 655, 199, jR)
      oLeak.AddText("contact a qualified", fCN8, Brushes.Black, 655, 211, jR)
      oLeak.AddText("serviceman for", fCN8, Brushes.Black, 655, 223, jR)
      oLeak.AddText("repairs.", fCN8, Brushes.Black, 655, 235, jR)
      ' VB compares a String with Nothing as though it were the empty string, so the personal name
      ' is used only when both trimmed first and last names are non-empty; otherwise CompanyName
      ' is shown. And is not short-circuiting, so both sides are always evaluated.
      If cust.FirstName.Trim <> Nothing And cust.LastName.Trim <> Nothing Then
        oLeak.AddText("Customer Name: " & cust.FirstName.Trim & " " & cust.LastName.Trim, fCN10, Brushes.Black, 34, 90, jL)
      Else
        oLeak.AddText("Customer Name: " & cust.CompanyName.Trim, fCN10, Brushes.Black, 34, 90, jL)
      End If
      oLeak.AddText("Acct#: " & acct, fCN10, Brushes.Black, 450, 90, jL)
      oLeak.AddText("Address: " & tank.Address1.Trim & " " & tank.Address2.Trim & " " & tank.City & " " & tank.State & " " & tank.ZipCode, fCN10, Brushes.Black, 34, 110, jL)
      oLeak.AddText("Date: ", fCN10b, Brushes.Black, 34, 135, jL)
      oLeak.AddLine(Pens.Black, 85, 145, 150, 145)
      oLeak.AddText("Tank Ownership: ", fCN8b, Brushes.Black, 160, 135, jL)
      oLeak.AddText(String.Format("{0} - {1}", tank.TankType, tank.TankTypeDesc), fCN8, Brushes.Black, 275, 135, jL)
      oLeak.AddText("Type Service: ", fCN8b, Brushes.Black, 425, 135, jL)
      oLeak.AddText(String.Format("{0} - {1}", tank.FuelType, tank.FuelTypeDesc), fCN8, Brushes.Black, 520, 135, jL)
      oLeak.AddText("Tank Info:", fCN10b, Brushes.Black, 34, 165, jL)
      oLeak.AddText("LorbeTor Tank Seq# " & tankSeq, fCN10, Brushes.Black, 130, 165, jL)
      oLeak.AddText("Size:" & tank.TankCapacity, fCN10, Brushes.Black, 275, 165, jL)
      oLeak.AddText("Serial Number: " & tank.SerialNumber.Trim, fCN10, Brushes.Black, 355, 165, jL)
      oLeak.AddText("Gas Line Info:", fCN10b, Brushes.Black, 34, 195, jL)
      oLeak.AddText("Line Entry Point:", fCN10, Brushes.Black, 165, 195, jL)
      oLeak.AddLine(Pens.Black, 325, 205, 600, 205)
      oLeak.AddText("Line Type:", fCN10b, Brushes.Black, 34, 220, jL)
      oLeak.AddRectangle(Pens.Black, 125, 220, 8, 8)
      oLeak.AddText("Copper", fCN10, Brushes.Black, 135, 220, jL)
      oLeak.AddRectangle(Pens.Black, 205, 220, 8, 8)
      oLeak.AddText("Plastic", fCN10, Brushes.Black, 215, 220, jL)
      oLeak.AddRectangle(Pens.Black, 285, 220, 8, 8)
      oLeak.AddText("Black Pipe", fCN10, Brushes.Black, 295, 220, jL)
      oLeak.AddText("Size:", fCN10, Brushes.Black, 400, 220, jL)
      oLeak.AddLine(Pens.Black, 450, 230, 600, 230)
      ' This 775 by 255 outline at 24,270 frames the appliance grid. It holds a 170-wide label
      ' column and six appliance columns at 194, 319, 419, 519, 619 and 729, with widths 125, 100,
      ' 100, 100, 110 and 70, which meet edge to edge and end at 799. It has six rows of height 25
      ' followed by three rows of height 35 for the two-line labels, ending at 525.
      oLeak.AddRectangle(Pens.Black, 24, 270, 775, 255)
      oLeak.AddLine(Pens.Black, 24, 565, 785, 565)
      oLeak.AddLine(Pens.Black, 24, 566, 785, 566)
      oLeak.AddRectangle(Pens.Black, 24, 270, 170, 25)
      oLeak.AddText("Appliance Check Item:", fCN8, Brushes.Black, 28, 275, jL)
      oLeak.AddRectangle(Pens.Black, 24, 295, 170, 25)
      oLeak.AddText("Manufacturer", fCN8, Brushes.Black, 28, 300, jL)
      oLeak.AddRectangle(Pens.Black, 24, 320, 170, 25)
      oLeak.AddText("Model No.", fCN8, Brushes.Black, 28, 325, jL)
      oLeak.AddRectangle(Pens.Black, 24, 345, 170, 25)
      oLeak.AddText("Serial No.", fCN8, Brushes.Black, 28, 350, jL)
      oLeak.AddRectangle(Pens.Black, 24, 370, 170, 25)
      oLeak.AddText("Nat/Prop/Electric", fCN8, Brushes.Black, 28, 375, jL)
      oLeak.AddRectangle(Pens.Black, 24, 395, 170, 25)
      oLeak.AddText("BTU's", fCN8, Brushes.Black, 28, 400, jL)
      oLeak.AddRectangle(Pens.Black, 24, 420, 170, 35)
      oLeak.AddText("Manual Shut-off", fCN8, Brushes.Black, 28, 425, jL)
      oLeak.AddText("(Installed/Existing)", fCN8, Brushes.Black, 28, 437, jL)
      oLeak.AddRectangle(Pens.Black, 24, 455, 170, 35)
      oLeak.AddText("Sediment Trap", fCN8, Brushes.Black, 28, 460, jL)
      oLeak.AddText("(Installed/Existing)", fCN8, Brushes.Black, 28, 472, jL)
      oLeak.AddRectangle(Pens.Black, 24, 490, 170, 35)
      oLeak.AddText("Venting", fCN8, Brushes.Black, 28, 495, jL)
      oLeak.AddText("(Installed/Existing/N/A)", fCN8, Brushes.Black, 28, 507, jL)
      oLeak.AddRectangle(Pens.Black, 194, 270, 125, 25)
      oLeak.AddText("Central Heating", fCN8, Brushes.Black, 198, 275, jL)
      oLeak.AddRectangle(Pens.Black, 319, 270, 100, 25)
      oLeak.AddText("Space Heater", fCN8, Brushes.Black, 323, 275, jL)
      oLeak.AddRectangle(Pens.Black, 419, 270, 100, 25)
      oLeak.AddText("Water Heater", fCN8, Brushes.Black, 423, 275, jL)
      oLeak.AddRectangle(Pens.Black, 519, 270, 100, 25)
      oLeak.AddText("Cook Stove", fCN8, Brushes.Black, 527, 275, jL)
      oLeak.AddRectangle(Pens.Black, 619, 270, 110, 25)
      oLeak.AddText("Clothes Dryer", fCN8, Brushes.Black, 630, 275, jL)
      oLeak.AddRectangle(Pens.Black, 729, 270, 70, 25)
      oLeak.AddText("Other", fCN8, Brushes.Black, 740, 275, jL)
      ' These are the empty cells under each appliance header. Their tops and heights must match
      ' the label rows at x 24, or the grid will not line up.
      oLeak.AddRectangle(Pens.Black, 194, 295, 125, 25)
      oLeak.AddRectangle(Pens.Black, 194, 320, 125, 25)
      oLeak.AddRectangle(Pens.Black, 194, 345, 125, 25)
      oLeak.AddRectangle(Pens.Black, 194, 370, 125, 25)
      oLeak.AddRectangle(Pens.Black, 194, 395, 125, 25)
      oLeak.AddRectangle(Pens.Black, 194, 420, 125, 35)
      oLeak.AddRectangle(Pens.Black, 194, 455, 125, 35)
      oLeak.AddRectangle(Pens.Black, 194, 490, 125, 35)
      oLeak.AddRectangle(Pens.Black, 319, 295, 100, 25)
      oLeak.AddRectangle(Pens.Black, 319, 320, 100, 25)
      oLeak.AddRectangle(Pens.Black, 319, 345, 100, 25)
      oLeak.AddRectangle(Pens.Black, 319, 370, 100, 25)
      oLeak.AddRectangle(Pens.Black, 319, 395, 100, 25)
      oLeak.AddRectangle(Pens.Black, 319, 420, 100, 35)
      oLeak.AddRectangle(Pens.Black, 319, 455, 100, 35)
      oLeak.AddRectangle(Pens.Black, 319, 490, 100, 35)
      oLeak.AddRectangle(Pens.Black, 419, 295, 100, 25)
      oLeak.AddRectangle(Pens.Black, 419, 320, 100, 25)
      oLeak.AddRectangle(Pens.Black, 419, 345, 100, 25)
      oLeak.AddRectangle(Pens.Black, 419, 370, 100, 25)
      oLeak.AddRectangle(Pens.Black, 419, 395, 100, 25)
      oLeak.AddRectangle(Pens.Black, 419, 420, 100, 35)
      oLeak.AddRectangle(Pens.Black, 419, 455, 100, 35)
      oLeak.AddRectangle(Pens.Black, 419, 490, 100, 35)
      oLeak.AddRectangle(Pens.Black, 519, 295, 100, 25)
      oLeak.AddRectangle(Pens.Black, 519, 320, 100, 25)
      oLeak.AddRectangle(Pens.Black, 519, 345, 100, 25)
      oLeak.AddRectangle(Pens.Black, 519, 370, 100, 25)
      oLeak.AddRectangle(Pens.Black, 519, 395, 100, 25)
      oLeak.AddRectangle(Pens.Black, 519, 420, 100, 35)
      oLeak.AddRectangle(Pens.Black, 519, 455, 100, 35)
      oLeak.AddRectangle(Pens.Black, 519, 490, 100, 35)
      oLeak.AddRectangle(Pens.Black, 619, 295, 110, 25)
      oLeak.AddRectangle(Pens.Black, 619, 320, 110, 25)
      oLeak.AddRectangle(Pens.Black, 619, 345, 110, 25)
      oLeak.AddRectangle(Pens.Black, 619, 370, 110, 25)
      oLeak.AddRectangle(Pens.Black, 619, 395, 110, 25)
      oLeak.AddRectangle(Pens.Black, 619, 420, 110, 35)
      oLeak.AddRectangle(Pens.Black, 619, 455, 110, 35)
      oLeak.AddRectangle(Pens.Black, 619, 490, 110, 35)
      oLeak.AddRectangle(Pens.Black, 729, 295, 70, 25)
      oLeak.AddRectangle(Pens.Black, 729, 320, 70, 25)
      oLeak.AddRectangle(Pens.Black, 729, 345, 70, 25)
      oLeak.AddRectangle(Pens.Black, 729, 370, 70, 25)
      oLeak.AddRectangle(Pens.Black, 729, 395, 70, 25)
      oLeak.AddRectangle(Pens.Black, 729, 420, 70, 35)
      oLeak.AddRectangle(Pens.Black, 729, 455, 70, 35)
      oLeak.AddRectangle(Pens.Black, 729, 490, 70, 35)
      oLeak.AddText("Gas Line Pressure Test", fCN10b, Brushes.Black, 40, 600, jR)
      oLeak.AddLine(Pens.Black, 235, 610, 260, 610)
      oLeak.AddText("Pass", fCN8, Brushes.Black, 260, 600, jR)
      oLeak.AddLine(Pens.Black, 310, 610, 335, 610)
      oLeak.AddText("Fail", fCN8, Brushes.Black, 335, 600, jR)
      oLeak.AddText("First Stage", fCN8, Brushes.Black, 40, 615, jR)
      oLeak.AddText("Second Stage", fCN8, Brushes.Black, 150, 615, jR)
      oLeak.AddText("Line", fCN8, Brushes.Black, 60, 625, jR)
      oLeak.AddText("Line", fCN8, Brushes.Black, 170, 625, jR)
      oLeak.AddLine(Pens.Black, 145, 630, 145, 810)
      oLeak.AddLine(Pens.Black, 40, 660, 240, 660)
      oLeak.AddLine(Pens.Black, 40, 690, 240, 690)
      oLeak.AddLine(Pens.Black, 40, 720, 240, 720)
      oLeak.AddLine(Pens.Black, 40, 750, 240, 750)
      oLeak.AddLine(Pens.Black, 40, 780, 240, 780)
      oLeak.AddLine(Pens.Black, 40, 810, 240, 810)
      oLeak.AddText("Medium used", fCN8, Brushes.Black, 250, 650, jR)
      oLeak.AddText("Beginning Pressure", fCN8, Brushes.Black, 250, 680, jR)
      oLeak.AddText("Ending Pressure", fCN8, Brushes.Black, 250, 710, jR)
      oLeak.AddText("Beginning Test Time", fCN8, Brushes.Black, 250, 740, jR)
      oLeak.AddText("Ending Test Time", fCN8, Brushes.Black, 250, 770, jR)
      oLeak.AddText("Length of Test", fCN8, Brushes.Black, 250, 800, jR)
      oLeak.AddText("Leak Test(W.C. Inches)", fCN10b, Brushes.Black, 450, 600, jR)
      oLeak.AddLine(Pens.Black, 645, 610, 680, 610)
      oLeak.AddText("Pass", fCN8, Brushes.Black, 680, 600, jR)
      oLeak.AddLine(Pens.Black, 730, 610, 765, 610)
      oLeak.AddText("Fail", fCN8, Brushes.Black, 765, 600, jR)
      oLeak.AddText("Beginning Pressure", fCN8, Brushes.Black, 650, 640, jR)
      oLeak.AddText("Ending Pressure", fCN8, Brushes.Black, 650, 670, jR)
      oLeak.AddText("Length of Test", fCN8, Brushes.Black, 650, 700, jR)
      oLeak.AddLine(Pens.Black, 500, 650, 645, 650)
      oLeak.AddLine(Pens.Black, 500, 680, 645, 680)
      oLeak.AddLine(Pens.Black, 500, 710, 645, 710)
      oLeak.AddLine(Pens.Black, 460, 740, 785, 740)
      oLeak.AddLine(Pens.Black, 460, 741, 785, 741)
      oLeak.AddText("Flow Test", fCN10b, Brushes.Black, 450, 750, jR)
      oLeak.AddLine(Pens.Black, 600, 760, 635, 760)
      oLeak.AddText("Pass", fCN8, Brushes.Black, 635, 750, jR)
      oLeak.AddLine(Pens.Black, 700, 760, 735, 760)
      oLeak.AddText("Fail", fCN8, Brushes.Black, 735, 750, jR)
      oLeak.AddText("50% Load", fCN10, Brushes.Black, 600, 762, jR)
      oLeak.AddText("100% Load", fCN10, Brushes.Black, 700, 762, jR)
      oLeak.AddText("W.C. Inches", fCN10, Brushes.Black, 450, 786, jR)
      oLeak.AddLine(Pens.Black, 600, 796, 675, 796)
      oLeak.AddLine(Pens.Black, 700, 796, 775, 796)
      ' GasCheckTerms is wrapped into lines of at most topOfLine (49) characters drawn at 550.
      ' txtX sits in the same argument slot as the row coordinates elsewhere, so the lines start
      ' at 825 and step down by 10. A setting that is empty or Nothing draws nothing.
      Dim gcTerms As String = My.Settings.GasCheckTerms
      Dim topOfLine As Integer = 49
      If gcTerms <> Nothing Then
        Dim txtX As Integer = 825
        If gcTerms.Length > topOfLine Then
          ' Each pass takes the first 49 characters, cuts back to the last space inside them,
          ' drops one leading space, draws the piece and removes it from gcTerms. For example, 60
          ' characters with the last early space at index 40 give a 40-character line at 825, and
          ' the 20 characters left are drawn after the loop at 835. A 49-character chunk with no
          ' space is drawn unbroken.
          Do While gcTerms.Length > topOfLine
            Dim tstr As String = gcTerms.Substring(0, topOfLine)
            If tstr.Contains(" ") Then
              Dim iSpace As Integer = tstr.LastIndexOf(" ")
              tstr = tstr.Substring(0, iSpace)
            End If
            ' Cutting at a space leaves that space at the front of the remaining text, so the next
            ' chunk begins with it; stripping it here keeps the wrapped lines flush.
            If tstr.StartsWith(" ") Then tstr = tstr.Substring(1, tstr.Length - 1)
            oLeak.AddText(tstr, fCN6, Brushes.Black, 550, txtX, jR)
            txtX += 10
            gcTerms = gcTerms.Replace(tstr, "")
          Loop
          ' The final piece, 49 characters or fewer, is drawn after the loop. It is not stripped,
          ' so it keeps any leading space left by the previous cut.
          oLeak.AddText(gcTerms, fCN6, Brushes.Black, 550, txtX, jR)
        Else
          oLeak.AddText(gcTerms, fCN6, Brushes.Black, 550, txtX, jR)
        End If
      End If

      oLeak.AddRectangle(Pens.Black, 35, 840, 500, 100)
      oLeak.AddText("Regulator", fCN8b, Brushes.Black, 40, 845, jR)
      oLeak.AddLine(Pens.Black, 125, 855, 150, 855)
      oLeak.AddText("Pass", fCN8, Brushes.Black, 150, 845, jR)
      oLeak.AddLine(Pens.Black, 200, 855, 225, 855)
      oLeak.AddText("Fail", fCN8, Brushes.Black, 225, 845, jR)
      oLeak.AddText("1st Stage: Brand", fCN8, Brushes.Black, 40, 865, jR)
      oLeak.AddLine(Pens.Black, 160, 875, 285, 875)
      oLeak.AddText("Date of Manufacture", fCN8, Brushes.Black, 300, 865, jR)
      oLeak.AddLine(Pens.Black, 435, 875, 495, 875)
      oLeak.AddText("2nd Stage: Brand", fCN8, Brushes.Black, 40, 885, jR)
      oLeak.AddLine(Pens.Black, 160, 895, 285, 895)
      oLeak.AddText("Date of Manufacture", fCN8, Brushes.Black, 300, 885, jR)
      oLeak.AddLine(Pens.Black, 435, 895, 495, 895)
      oLeak.AddText("Twin Stage: Brand", fCN8, Brushes.Black, 40, 905, jR)
      oLeak.AddLine(Pens.Black, 165, 915, 285, 915)
      oLeak.AddText("Date of Manufacture", fCN8, Brushes.Black, 300, 905, jR)
      oLeak.AddLine(Pens.Black, 435, 915, 495, 915)
      oLeak.AddText("LOCK UP TEST", fCN8, Brushes.Black, 40, 925, jR)
      oLeak.AddLine(Pens.Black, 160, 935, 285, 935)
      oLeak.AddText("W.C. Inches", fCN8, Brushes.Black, 290, 925, jR)
      oLeak.AddLine(Pens.Black, 375, 935, 435, 935)
      oLeak.AddText("minutes", fCN8, Brushes.Black, 450, 925, jR)
      oLeak.AddRectangle(Pens.Black, 24, 950, 400, 110)
      oLeak.AddText("I understand and agree to the following:", fCN6, Brushes.Black, 30, 953, jR)
      oLeak.AddText("-I know how to turn off the gas supply at the tank", fCN6, Brushes.Black, 35, 965, jR)
      oLeak.AddText("-I have smelled propane and can detect its odor", fCN6, Brushes.Black, 35, 977, jR)
      oLeak.AddText("-I have received consumer saftey information", fCN6, Brushes.Black, 35, 989, jR)
      oLeak.AddText("-I am satisfied with the service work performed", fCN6, Brushes.Black, 35, 1001, jR)
      oLeak.AddText("-I will advise " & My.Settings.CoName.Trim & " when I make any ", fCN6, Brushes.Black, 35, 1013, jR)
      oLeak.AddText("changes to my gas appliances", fCN6, Brushes.Black, 45, 1023, jR)
      oLeak.AddText("Customer(signed)", fCN8b, Brushes.Black, 30, 1045, jR)
      oLeak.AddLine(Pens.Black, 150, 1055, 385, 1055)
      oLeak.AddRectangle(Pens.Black, 430, 950, 375, 110)
      oLeak.AddText("I certify that I have completed the sytem check as prescribed", fCN6, Brushes.Black, 436, 953, jR)
      oLeak.AddText("Serviceman Signature", fCN8b, Brushes.Black, 436, 980, jR)
      oLeak.AddLine(Pens.Black, 580, 990, 791, 990)
      oLeak.AddText("2nd Serviceman Signature", fCN8b, Brushes.Black, 436, 1007, jR)
      oLeak.AddLine(Pens.Black, 610, 1017, 791, 1017)
      oLeak.AddText("Notes:", fCN6, Brushes.Black, 436, 1020, jR)
      ' Printing is the last step, so an exception anywhere above skips it. The empty Catch then
      ' leaves the caller with only the Nothing returned below.
      oLeak.Print(1, True, Nothing, False, False)
    Catch ex As Exception

    End Try
    Return Nothing
  End Function
End Module
