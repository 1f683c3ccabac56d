''' <summary>
''' Reads NMEA GGA sentences from a serial port on a five second timer and keeps the last latitude,
''' longitude and satellite count.
''' </summary>
Public Class SerialGPS
    Private comm As IO.Ports.SerialPort                 'serial port to read from
    Private WithEvents timer As New Timers.Timer           'timer to buffer serial port    
    Private port As Integer                             'serial port
    Private rate As Integer                             'baud rate
    Private buff As Integer                             'buffer to store waiting raw data
    Private iLat As Double                              'Internal Latitude value
    Private iLong As Double                             'Internal Longitude value
    Private dLat As String                              'Lat Direction N=North S=South
    Private dLong As String                             'Long Direction E=East W=West
    Private sats As Integer                             'Satelites locked in at the moment
    Private connect As Boolean                          'GPS Port Open? 

    Public WriteOnly Property CommPort() As Integer     'port to open
        Set(ByVal value As Integer)
            port = value
        End Set
    End Property
    Public WriteOnly Property BaudRate() As Integer     'speed of serial port
        Set(ByVal value As Integer)
            rate = value
        End Set
    End Property
    Public WriteOnly Property Buffer() As Integer       'number of buffered bytes
        Set(ByVal value As Integer)
            buff = value
        End Set
    End Property
    Public ReadOnly Property Latitude() As Double       'last latitude
        Get
            Return (iLat)
        End Get
    End Property
    Public ReadOnly Property Longitude() As Double      'last longitude
        Get
            Return (iLong)
        End Get
    End Property
    Public ReadOnly Property Satellites() As Integer    'number of locked satellites
        Get
            Return (sats)
        End Get
    End Property
    Public ReadOnly Property Connected() As Boolean     'is the serial port open
        Get
            Return (connect)
        End Get
    End Property
    '----------------------------------------
    Public Sub Open()                                   'open serial ports
        Try
            ' The port number comes from My.Settings.GPSCommPort.
            comm = New IO.Ports.SerialPort("COM" & My.Settings.GPSCommPort)
            ' ReadLine waits up to ten seconds for a line; the TimeoutException ends up in
            ' timer_tick's Catch.
            comm.ReadTimeout = 10000
            With comm
                .BaudRate = rate
                .DataBits = 8
                .Parity = IO.Ports.Parity.None
                .StopBits = IO.Ports.StopBits.One
            End With

            If comm.IsOpen = False Then
                comm.Open()
                comm.RtsEnable = True
                comm.DtrEnable = True

                With timer
                    .Interval = 5000                'read serial port every five seconds
                    .Start()
                End With
            End If
        Catch ex As Exception
        Finally
            ' Any exception from opening is discarded; callers learn the outcome only through
            ' Connected.
            connect = comm.IsOpen                   'GPS returns to program either connected or not
        End Try
    End Sub
    '--------------------------------
    Public Sub Close()                                  'close gps connection
        Try
            timer.Stop()
            comm.Close()

            ' Nothing assigned to a Double is 0.
            iLat = Nothing                              'When application closes we want to close ports.  If the port is reopened a new Latitude will be recorded.  Just for the heck of it lets null (blank) the numbers.
            iLong = Nothing
        Catch ex As Exception
        Finally
            connect = comm IsNot Nothing AndAlso comm.IsOpen 'GPS returns to program either connected or not
        End Try
    End Sub
    '--------------------------------
    Private Sub timer_tick(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles timer.Elapsed
        Try
            If comm.IsOpen Then                     'read the port if it is still open
                ' ReadLine waits for a line and ReadExisting adds every line waiting behind it, so
                ' the sentences sent since the last tick are all decoded and the latest is kept.
                DecodeBuffer(comm.ReadLine & comm.ReadExisting) 'Text string is begin translated here
            Else
                Open()                              'if port is closed then try to open it
            End If
        Catch ex As Exception
        End Try
    End Sub
    '-----------------------------------------
    Private Function cLatLong(ByVal coord As Double, Optional ByVal dir As String = Nothing) As String
        'parses a latitude or longitude into a double before it is returned to the GPS class.  This way it will be more usable down the road. Can be converted back if needed
        If coord <> Nothing And dir <> Nothing Then
            ' coord arrives as a Double, which loses the leading zeros; they are put back, so the
            ' whole part is 4 digits (ddmm) below 100 degrees and 5 (dddmm) from there.
            Dim working As String = Format(coord, "0000.##########") 'work on all methods with a string variable but return the double value
            Dim d, m As String                              'new sting values for degrees and minutes
            Dim parts() As String = Split(working, ".")     'I decided not to use a function and just use code formatting to split the double easier.
            Dim ret As String                               'final string to be returned to GPS class

            Select Case Microsoft.VisualBasic.Len(parts(0)) 'NMEA string reports Lat & Long in whole numbers.  If num=7 then the first 2 numbers are the whole degree, the rest are minutes.  Proceeding zeros are put back up to four whole digits
                Case 4                                      'Longitude due to west resides in the 4xx.xxxxx range (two proceding zero) so db --> 4.xxxxx = 5xxx.xxxxx
                    ' NMEA gives ddmm.mmm. For 4807.038, d is "48" and 07.038/60 is 0.1173, so the
                    ' result is "48.1173".
                    d = working.Substring(0, 2)             'The NMEA string minimum decimal value is a tenth of a minute (decimal*60 = NMEA number)
                    ' The string is converted implicitly to Double for the division.
                    m = (working.Substring(2, Microsoft.VisualBasic.Len(working) - 2) / 60)
                    parts = Split(m, ".")                   'Input was a decimal value.  db 0000.00000 convert to decimal by dividing the minute portion by 60.  Since we really only need to hold the minutes part which is held in the proceding numbers, the degree number is extraneous (degree) until reversed.  
                    m = parts(1)
                    ret = d & "." & m                       'This will format out to a manageable "5.45682" instead of "5540.09234"
                Case 5                                      'Portions of Lat/Long can have three digits.  db --> 1.xxxxx and 10x.xxxx (because these two areas can not have proceding zeros)
                    ' For dddmm.mmm such as 10830.5, d is "108" and 30.5/60 is 0.508333, giving
                    ' "108.508333".
                    d = working.Substring(0, 3)
                    m = (working.Substring(3, Microsoft.VisualBasic.Len(working) - 3) / 60)
                    parts = Split(m, ".")
                    m = parts(1)
                    ret = d & "." & m
                Case Else                                   'Nobody benefits from a hard error report plus it will stop the program.  Report 0 and allow the program to continue.
                    ret = 0
            End Select
            If dir = "S" Or dir = "W" Then ret = -CDbl(ret) 'south and west are negative
            Return ret                                      'NMEA string allow for the use of 90 degrees (pole to pole)
        Else
            Return 0                                        'if no lat or long was submitted send back 0
        End If
    End Function
    '-------------------------------------
    Private Sub DecodeBuffer(ByVal output As String)
        'incoming NMEA string is broken down and formatted according to which type of output is used.  Currently this class is only using the GGA string.
        '$GPGGA,225500.00,xxxx.xxxxx,N,xxxxx.xxxxx,W,2,11,0.85,849.6,M,-33.7,M,03,0000*54	 
        '[0]			UTC time plus trailing seconds			Here time will be 22:55:00.00UTC (minus 6 to equal AM Chicago Time)
        '[1]			Latitude - 1xxx.xxxxx = xx.xxxxx 
        '[2]			Longitude - 9xxxx.xxxxx = -xxx.xxxxx
        '[7]			Satellites in View						(11 in this example but some programs can utilize a broard band of satelites simultaneously /12 for simple units)
        '[8]			Horizon Dilution of precision			(.85 Better accuracy closer to zero.  HDOP is defined as HDOP=HPE(meters)/5m    
        '[9]			Altitude								(849.6 Meters)		
        '[1]			Geoidal Height							(-33.7 M differential from the ellipsoid (flat earth) and geoid (spherical earth))							
        '[11]			X										(No information)						
        '[12]			Differential Base Station ID			(No information due to single unit for Lat/Long detection)
        Dim tempStrg() As String                            'first pass at breaking the buffered data into lines (GGA, GRS, VTG, etc.)/checksums, etc.. 
        Dim tempStrg2() As String                           'we are only using GGA since it is commonly used and gives us the best numbers
        Dim cntr As Integer

        ' A line shorter than seven characters, such as the empty piece between Cr and Lf or part
        ' of a sentence, holds no sentence and is passed over.
        tempStrg = output.Split(ControlChars.Cr, ControlChars.Lf) 'batch could be long 9 to 12 lines or more.  Lines are formed with CR+LF.  Both removed to allow multiple lines to be parsed (otherwise only the first string would be processed)
        For cntr = 0 To UBound(tempStrg)
            ' Characters 3 to 5 hold the sentence type after "$" and the two-letter talker ID, so
            ' $GPGGA and $GNGGA both match.
            If tempStrg(cntr).Length > 6 AndAlso tempStrg(cntr).Substring(3, 3) = "GGA" Then 'Checking string identifer (GGA)
                tempStrg2 = Split(tempStrg(cntr), ",")      'Split into an array of comman delimited values ($GPGGA	0=GGA String)
                ' A GGA sentence has 15 comma fields, the checksum being attached to the last one.
                ' Any other count is ignored.
                If UBound(tempStrg2) = 14 Then              'Validates correct number of array values
                    sats = tempStrg2(7)                     'Satelites in view is in the 7th position in the array and if value is less than three trilaterlation is not going to be held and no lat/long numbers will be displayed
                    ' In VB an empty string equals Nothing, so an empty latitude field takes the
                    ' Else branch.
                    If tempStrg2(2) <> Nothing Then         'initial connection will returen first line with 2 open commas ",,"
                        ' Rounded to six decimal places before being stored as a Double.
                        iLat = FormatNumber(CDbl(cLatLong(tempStrg2(2), tempStrg2(3))), 6)        'If direction of Lat/Long parameter is not passed the function will spit out 0 which will be stored and can be recalled later
                        dLat = tempStrg2(3)
                        iLong = FormatNumber(CDbl(cLatLong(tempStrg2(4), tempStrg2(5))), 6)
                        dLong = tempStrg2(5)                'will return ",,," strings for direction of Lat/Long.  Their use is primarily for calculating in an offset from the North magnetic apex of the earth.
                    Else
                        ' Without a fix, position resets to 0 and directions to Nothing, while
                        ' sats still takes the reported count.
                        iLat = "0.0"
                        dLat = Nothing
                        iLong = "0.0"
                        dLong = Nothing
                    End If
                Else
                    Continue For                            'Only formatted lines are processed.  others are thrown away
                End If
            End If
        Next cntr
    End Sub
End Class
