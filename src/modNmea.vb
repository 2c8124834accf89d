Imports System.IO
Imports System.IO.Ports
Imports System.Threading

Module modNmea
    Structure structHistoryAvg
        Dim TimeStamp As DateTime
        Dim rLatitude As Double
        Dim rLongitude As Double
    End Structure
    ''' <summary>
    ''' Declared 0..MAXHIST, but only 1..MAXHIST is used as the ring; slot 0 stays unused.
    ''' </summary>
    Public HistoryAvg(MAXHIST) As structHistoryAvg

    Public Const MAXHIST As Integer = 30


    Structure structNMEA
        Dim StorageCardName As String

        Dim Source As String
        Dim Stream As String
        Dim Connected As Boolean
        Dim OK As Boolean

        ' Gps Status       Valid GPS Fix  Age
        '    1                 OK          ok
        '    2                 No          ok
        '    3                 No          very old (no GPS streaming currently)
        Dim Age As Integer      'Age of fix in Sec

        Dim dtTime As DateTime      'Time of fix

        Dim dLatitude As String 'GPS provided Latituded in DDD°MM.MMM_ (_ = N or S)
        Dim dLongitude As String ' "           Longitude in DDDD°MM.MMM_ (_ = E or W)

        '----- calculated degrees/ coordinates 

        Dim rLatitude As Double     'calculated latitude in rad
        Dim rLongitude As Double    ' "    Longitude in rad

        Dim dCourse As Single        ' Course over ground in degrees (Mesured when moving, else unchanged)
        Dim dSpeed As Single         ' Speed over ground in Knots

        '------The following AVERAGED Values are used by the projected tracking mode 
        '        and are better suited for these applications. They are averaged over between 30 secs 
        '        and 5 minutes depending on how fast you are moving.

        Dim HistAvgIndex As Integer
        Dim dCourseAvg As Single     'Averaged Course over ground in degrees (Mesured when moving, else unchanged)
        Dim rCourseAvg As Double    ' "  in rad
        Dim dSpeedAvg As Single      'Averaged Speed over ground in Knots

        ' Altitude above Sea Level    (WGS-84)   in meters
        Dim dHeight As Single

        Dim Sats As Integer ' Satellites used in fix
        Dim SatsTot As Integer  'Total number of Satellites in View

        Dim Hdop As Single     ' Horizontal Dilution of Precision

        Dim Corrupt As Boolean
    End Structure

    Public NMEA As structNMEA

    ' some mathamatical constanrs
    Public Const RAD As Double = 57.2957795130823       '  Level arc/radian
    ''' <summary>
    ''' 60 × RAD gives arc-minutes per radian. One arc-minute of latitude is one nautical mile, so
    ''' this converts radians to nm.
    ''' </summary>
    Public Const RAD60 As Double = 3437.74677078494    ' level nm/radian 
    Public Const PI As Double = 3.14159265358979
    Public Const PI2 As Double = 6.28318530717959

    '---------------------Retrieve Drive size-----------------------------

    Declare Function GetDiskFreeSpaceEx Lib "coredll.dll" _
   (ByVal directoryName As String, _
    ByRef freeBytesAvailable As UInt64, _
    ByRef totalBytes As UInt64, _
    ByRef totalFreeBytes As UInt64) _
   As Boolean

    Public SIMULATE As Boolean

    Public spPort As System.IO.Ports.SerialPort

    Private swNmeaLog As StreamWriter = Nothing
    Private srNmeaSim As StreamReader = Nothing

    Public readThread As Thread
    Private sSimStamp As String
    '--------------------------------------------------------------------
    ' Disconnect from GPS, Close serial Port
    '
    Public Sub NmeaDisconnect()
        If SIMULATE = True Then
            Try
                srNmeaSim.Close()
            Catch ex As Exception
            End Try
        Else
            ' Join can block, so the wait cursor is shown until the port is closed.
            CursorWait(True)
            ' Clearing Connected before Join lets the read loop exit. A read timeout makes
            ' ReadLine return so the flag is rechecked. Join also waits out any reconnect sleep in
            ' progress.
            NMEA.Connected = False   ' stops reading
            Try
                readThread.Join()    ' wait for Read Thread to stop
                spPort.Close() ' close serial port
            Catch ex As Exception
            End Try
            spPort = Nothing           ' reset port

            CursorWait(False)
            ''-------------------------------------------------------------------------
            Try
                swNmeaLog.Flush()  ' flush  over work buffer
                swNmeaLog.Close()
            Catch ex As Exception
            End Try
            ''-------------------------------------------------------------------------
        End If
        NMEA.Connected = False
        NMEA.OK = False

    End Sub

    '-----------------------------------------------------------------------------
    ' Reconnect lost  GPS connectionto a port
    ' ----------------(if a bluetooght GPS, will go into
    ' standby and disconnect if not used for about 5 minutes, will reconnect at next use
    ' if within a certain time otherwise will reestablish connection 
    ' Doesn't seem to loose power in the process (does not have power supervision by RS232)

    ' would be nice to loose it, so that suspend can power down the GPS, would save power. 
    Private Sub NmeaReconnect()
        CursorWait(True)
        ' Only reopens a closed port, keeping its name. The 10 s sleep runs on the thread calling
        ' NmeaRead, so nothing is read meanwhile.
        If Not spPort.IsOpen Then
            Dim sPort As String = spPort.PortName
            '--------------------------------------------------------------------------------
            ' reset port 
            spPort = Nothing           ' reset port
            '----------------------------------------------
            '        ' try for about 10 secs
            System.Threading.Thread.Sleep(10000)


            spPort = NmeaNewPort(sPort)
            Try
                ' An open failure is swallowed here. NmeaRead checks IsOpen afterwards and drops
                ' the connection if the port is still closed.
                spPort.Open()
            Catch Ex As Exception

            End Try

        End If
        CursorWait(False)
    End Sub
    Private Function NmeaNewPort(ByVal sPort As String) As System.IO.Ports.SerialPort
        NmeaNewPort = New System.IO.Ports.SerialPort
        NmeaNewPort.PortName = sPort
        NmeaNewPort.ReadTimeout = 500
        NmeaNewPort.WriteTimeout = 100
        NmeaNewPort.BaudRate = 57600
    End Function

    '-----------------------------------------------------------------------------
    ' Connect to the source chosen in cbPorts: a recording on the storage card is replayed by
    ' the display timer, one fix per tick; a serial port is read on readThread.
    Public Sub NmeaConnect()
        If SIMULATE Then
            Try
                srNmeaSim = File.OpenText(NMEA.StorageCardName + "\" + NMEA.Source.Trim())
                sSimStamp = "" ' the replay starts with its first fix
                NMEA.Connected = True
            Catch ex As Exception
                MsgBox("Cannot open " & NMEA.Source & ": " & ex.Message, MsgBoxStyle.Critical, "GPS")
            End Try
        Else
            spPort = NmeaNewPort(NMEA.Source)
            Try
                spPort.Open()
            Catch ex As Exception
                spPort = Nothing
                MsgBox("Cannot open " & NMEA.Source & ": " & ex.Message, MsgBoxStyle.Critical, "GPS")
                Exit Sub
            End Try
            NMEA.Connected = True
            readThread = New Thread(AddressOf NmeaRead)
            readThread.IsBackground = True
            readThread.Start()
        End If
    End Sub

    Public Sub NmeaRead()
        Dim sNmea As String = ""


        Dim pos As Integer
        Dim ch As Char

        If SIMULATE Then
            Dim sStamp As String = ""

            Try
                ' At the end of the recorded file it is reopened from the start, so the replay
                ' repeats indefinitely.
                If srNmeaSim.EndOfStream Then
                    srNmeaSim.Close()
                    srNmeaSim = File.OpenText(NMEA.StorageCardName + "\" + NMEA.Source.Trim())
                End If
                ' Each call replays lines until a $GPRMC whose first 13 characters
                ' ("$GPRMC,hhmmss") differ from the previous call's. One call therefore advances
                ' the replay by one fix time.
                Do
                    sNmea = srNmeaSim.ReadLine().Trim()

                    pos = sNmea.Length
                    ' Only $GP sentences longer than 9 characters are processed. Trailing
                    ' characters outside space..'Y' are stripped, so leftover control or lowercase
                    ' characters do not reach NmeaProcess. Digits and A-F are kept.
                    If pos > 9 And sNmea.StartsWith("$GP") Then
                        pos -= 1
                        While pos >= 0
                            ch = sNmea(pos)
                            If ch >= " " And ch < "Z" Then Exit While
                            pos -= 1
                        End While
                        sNmea = sNmea.Substring(0, pos + 1)
                        NmeaProcess(sNmea)
                        sStamp = sNmea.Substring(0, 13) ' sentence name and time
                    End If

                Loop Until (srNmeaSim.EndOfStream Or (sNmea.StartsWith("$GPRMC") And sSimStamp <> sStamp))

                sSimStamp = sStamp
            Catch ex As Exception
            End Try
        Else
            While (NMEA.Connected)
                sNmea = "" ' a timeout reads nothing, so the last sentence is not used again
                Try
                    sNmea = spPort.ReadLine().Trim() ' read one line per sentence
                Catch ex As System.TimeoutException
                Catch ex As System.IO.IOException ' will assume GPS disconnected
                    NMEA.OK = False
                    Try
                        spPort.Close() ' closing serial port
                    Catch ex2 As Exception

                    End Try
                    NmeaReconnect()

                    If Not spPort.IsOpen Then
                        ' Clearing Connected ends the read loop.
                        NMEA.Connected = False
                        NMEA.OK = False
                        spPort = Nothing          ' reset port
                        MsgBox("GPS Disconnected !", MsgBoxStyle.Critical, "GPS")
                    Else
                        NMEA.OK = True
                    End If

                End Try

                pos = sNmea.Length ' length of string read
                If pos > 9 And sNmea.StartsWith("$GP") Then
                    'check to see if we have valid nmea data (Valid blocks all start with $GP)
                    Try
                        pos -= 1 ' position on last char
                        While pos >= 0
                            ch = sNmea(pos)
                            If ch >= " " And ch < "Z" Then Exit While
                            pos -= 1
                        End While
                        sNmea = sNmea.Substring(0, pos + 1)
                        NmeaProcess(sNmea) 'process each nmea block read as soon as read
                        '---------------------------------------------------------------------------------
                    Catch ex As Exception
                    End Try
                End If
            End While
        End If
    End Sub
    '------------------------------------------------------
    ' Validate the nmea sentences recieved to ensure that it has not become corrupt
    ' an incorrect checksum indicates a corrupt sentence that has to be discarded
    Private Function NmeaValid(ByVal sentence As String) As Boolean
        ' check for validity of sentence
        Dim ptx As Integer
        ' ptx is the last character covered by the checksum. It must be at least 6, and at least
        ' one character must follow '*'.
        ptx = sentence.IndexOf("*") - 1
        If ptx < 6 Or ptx > Len(sentence) - 3 Then
            Return False
        End If
        Dim checksum As Integer
        ' The checksum is the XOR of every character between '$' and '*'. It must match exactly
        ' two uppercase hex digits after '*'. Example: a XOR of 10 must read "0A"; lowercase or
        ' extra trailing text fails.
        checksum = Convert.ToByte(sentence(1))

        For i As Integer = 2 To ptx
            checksum = checksum Xor Convert.ToByte(sentence(i))
        Next i
        Return (sentence.Substring(sentence.IndexOf("*") + 1) = checksum.ToString("X2"))
    End Function

    '------------------------------------------------------
    ' Use one sentence: show it, log it and take its fields into NMEA
    Private Sub NmeaProcess(ByVal sNmea As String)
        NMEA.Corrupt = Not NmeaValid(sNmea)
        If NMEA.Corrupt Then Exit Sub
        ' txtNMEA holds at most 3100 characters, so only the newest text is kept.
        NMEA.Stream = NMEA.Stream & sNmea & vbCrLf
        If NMEA.Stream.Length > 3100 Then NMEA.Stream = NMEA.Stream.Substring(NMEA.Stream.Length - 3100)
        NmeaLog(sNmea)

        Dim f() As String = sNmea.Substring(0, sNmea.IndexOf("*")).Split(","c)
        Select Case f(0)
            Case "$GPRMC" ' time, status, position, speed (knots), course, date
                NMEA.OK = (f(2) = "A")
                If NMEA.OK Then
                    NMEA.Age = 0
                    NMEA.dtTime = DateTime.ParseExact(f(9) & f(1).Substring(0, 6), "ddMMyyHHmmss", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.AssumeUniversal Or Globalization.DateTimeStyles.AdjustToUniversal)
                    NMEA.dLatitude = NmeaDeg(f(3), f(4))
                    NMEA.dLongitude = NmeaDeg(f(5), f(6))
                    ConvertDeg2Rad(NMEA.dLatitude, NMEA.dLongitude, NMEA.rLatitude, NMEA.rLongitude)
                    NMEA.dSpeed = Val(f(7))
                    If NMEA.dSpeed > 0 And f(8) <> "" Then NMEA.dCourse = Val(f(8))
                    NmeaHistory()
                End If
            Case "$GPGGA" ' fix data: satellites used, altitude (m)
                NMEA.Sats = Val(f(7))
                NMEA.dHeight = Val(f(9))
            Case "$GPGSA" ' dilution of precision
                NMEA.Hdop = Val(f(16))
            Case "$GPGSV" ' satellites in view
                NMEA.SatsTot = Val(f(3))
        End Select
    End Sub

    ' NMEA's ddmm.mmmm and hemisphere in the form that ConvertDeg2Rad takes: "5230.5000", "N"
    ' gives "N052305000".
    Private Function NmeaDeg(ByVal sValue As String, ByVal sHemisphere As String) As String
        Dim dValue As Double = Val(sValue)
        Dim iDeg As Integer = Int(dValue / 100)
        Return String.Format("{0}{1:000}{2:000000}", sHemisphere, iDeg, Math.Round((dValue - iDeg * 100) * 10000))
    End Function

    ''' <summary>
    ''' Keeps a ring of MAXHIST fixes in slots 1..MAXHIST. On the first call (index 0), or once slot
    ''' 1 is more than 5 minutes older than the current fix, every slot is refilled with the current
    ''' fix and the averages are zeroed, so old positions never enter the average.
    ''' </summary>
    Private Sub NmeaHistory()
        ' Calculates an average speed over 5 minutes or so depending how often updates are comming
        ' Very useful at slower speeds and when manouvering so that steering is smoother , some times updates can be up to 4 seconds
        ' apart when doing slower speeds and by using this averaging method makes a big difference when trying to steer using this method we 
        ' have seen course swings when going at about 2 knots with small heading changes in GPS up to 80 degrees a bit less with an average
        ' so use the Averaged values when in projected mode, Should work best.

        ' tracks your GPS position progress and do averaging over 5 minutes at a time

        If NMEA.HistAvgIndex = 0 Or (NMEA.dtTime - HistoryAvg(1).TimeStamp).TotalMinutes > 5 Then
            ' initialise the HistoryAvg array
            For i As Integer = 1 To MAXHIST
                HistoryAvg(i).TimeStamp = NMEA.dtTime
                HistoryAvg(i).rLatitude = NMEA.rLatitude
                HistoryAvg(i).rLongitude = NMEA.rLongitude
            Next i
            NMEA.HistAvgIndex = 1
            'initialise NMEA averaged values
            NMEA.dCourseAvg = 0
            NMEA.rCourseAvg = 0
            NMEA.dSpeedAvg = 0

        Else
            HistoryAvg(NMEA.HistAvgIndex).TimeStamp = NMEA.dtTime
            HistoryAvg(NMEA.HistAvgIndex).rLatitude = NMEA.rLatitude
            HistoryAvg(NMEA.HistAvgIndex).rLongitude = NMEA.rLongitude

            If NMEA.HistAvgIndex < MAXHIST Then
                NMEA.HistAvgIndex += 1
            Else
                NMEA.HistAvgIndex = 1
            End If
            ' work out the history element that is approx 5 minutes back in time and do averages from this point
            Dim iCounter As Integer = CInt(((NMEA.Sats / NMEA.SatsTot) / NMEA.Hdop * NMEA.dSpeed))

            Dim rLatMid As Double, rDeltaLat As Double, rDeltaLon As Double

            If iCounter < 25 Then
                ' Do averaging over between 30 seconds and a 5 minutes
                ' Sets the Course over Ground and Speed over Ground as given by the GPS over the time period given
                iCounter += NMEA.HistAvgIndex
                ' HistAvgIndex now points at the slot written next, which holds the oldest fix.
                ' Offset 0 uses that oldest fix and larger offsets use newer ones, so faster
                ' movement and a better fix shorten the span. The wrap keeps the slot within
                ' 1..MAXHIST.
                If iCounter > MAXHIST Then
                    iCounter -= MAXHIST
                End If

                rLatMid = (NMEA.rLatitude + HistoryAvg(iCounter).rLatitude) / 2

                rDeltaLat = (NMEA.rLatitude - HistoryAvg(iCounter).rLatitude)
                rDeltaLon = (NMEA.rLongitude - HistoryAvg(iCounter).rLongitude) * Math.Cos(rLatMid)

                ' Radians times RAD60 give nautical miles, and times 3600 over the elapsed seconds
                ' give knots. Example: 0.0001 rad north in 120 s is 0.344 nm, and 0.344*3600/120
                ' is about 10.3 knots. If the chosen slot has the same timestamp as this fix, the
                ' division gives NaN or infinity rather than throwing.
                NMEA.dSpeedAvg = CSng(Math.Abs(Math.Sqrt(Math.Pow((rDeltaLat * RAD60), 2) + Math.Pow((rDeltaLon * RAD60), 2)) * 3600 / (NMEA.dtTime - HistoryAvg(iCounter).TimeStamp).TotalSeconds))

                Dim rCourseAvg As Double

                ' Turns atan of east over north into a course clockwise from north in 0..2π.
                ' North-west gets 2π added and both southern quadrants get π added. With no
                ' latitude change the course is due east, due west, or 0 when not moving.
                If rDeltaLat > 0 Then

                    If rDeltaLon < 0 Then
                        rCourseAvg = Math.Atan(rDeltaLon / rDeltaLat) + PI2
                    Else
                        rCourseAvg = Math.Atan(rDeltaLon / rDeltaLat)
                    End If

                ElseIf rDeltaLat < 0 Then

                    rCourseAvg = Math.Atan(rDeltaLon / rDeltaLat) + PI

                Else
                    If rDeltaLon > 0 Then

                        rCourseAvg = PI / 2

                    ElseIf rDeltaLon < 0 Then

                        rCourseAvg = PI + PI / 2
                    Else
                        rCourseAvg = 0
                    End If
                End If
                ' Course over Ground in Averages for deltaLon being understated due to partially
                ' allowing for convergence of meridians (dont understand, this correction is not 
                ' needed given rDeltaLon = .. * Math.Cos(rLatMid) above )
                If modNav.Trip.GreatCircles Then
                    If rLatMid > 0 Then
                        rCourseAvg -= rDeltaLon * (Math.Sin(rLatMid) / 2)
                    Else
                        rCourseAvg += rDeltaLon * (Math.Sin(rLatMid) / 2)
                    End If
                End If

                NMEA.rCourseAvg = rCourseAvg
                NMEA.dCourseAvg = CSng(rCourseAvg * RAD)
            Else
                ' At offset 25 or more no averaging is done, and the GPS's own course and speed
                ' are copied.
                NMEA.dCourseAvg = NMEA.dCourse 'copy the GPS data to the averaged variables
                NMEA.rCourseAvg = NMEA.dCourseAvg / RAD
                NMEA.dSpeedAvg = NMEA.dSpeed
            End If
        End If
    End Sub
    ''' <summary>
    ''' Simulation never logs, so replayed data is not appended to the log.
    ''' </summary>
    Private Sub NmeaLog(ByVal sNmeaLine As String)
        ' logging raw GPS position fixes to storage card
        If Not SIMULATE Then
            Try
                swNmeaLog.WriteLine(sNmeaLine) ' output nmea string "read" from GPS
            Catch ex As Exception
                Try  'open the log file on the storage card (created if not already there)
                    ' The writer opens lazily. The first write with no writer, or a write after
                    ' disconnect closed it, throws and lands here. The date in the name is taken
                    ' at open, so a session across midnight keeps writing to the first day's file.
                    swNmeaLog = File.AppendText(NMEA.StorageCardName + "\NMEA" + DateTime.Today.ToString("yyyyMMdd") + ".nmea")
                    swNmeaLog.WriteLine(sNmeaLine)
                Catch ex2 As Exception

                End Try
            End Try
        End If
    End Sub
    Public Sub FindStorageCard()
        ' This default stays when no card folder is found or any step throws.
        NMEA.StorageCardName = "\Storage Card"

        ' The following code handles the cases where the GPS device is plugged in with one or more storage cards inserted
        Try
            Dim xAttributes As System.IO.FileAttributes
            Dim xDirectory As System.IO.DirectoryInfo
            Dim xFolderList As System.Collections.ArrayList
            Dim aDirectories() As String
            Dim xDrive As System.IO.DirectoryInfo

            xAttributes = System.IO.FileAttributes.Temporary + System.IO.FileAttributes.Directory
            xFolderList = New System.Collections.ArrayList
            xDirectory = New System.IO.DirectoryInfo("\")
            For Each xDrive In xDirectory.GetDirectories
                ' Storage cards show as root folders carrying both the Temporary and Directory
                ' attributes.
                If (xDrive.Attributes And xAttributes) = xAttributes Then
                    xFolderList.Add(xDrive.Name)
                End If
            Next
            aDirectories = CType(xFolderList.ToArray(GetType(System.String)), String())

            If aDirectories.Length > 0 Then
                NMEA.StorageCardName = "\" & aDirectories(0)

                Dim sDirectoryName As String
                Dim sCardName As String = aDirectories(0)
                Dim bDiskFreeOK As Boolean
                Dim ulFreeBytesAvailableToCaller As ULong
                Dim ulTotalNumberOfBytes As ULong
                Dim ulTotalNumberOfFreeBytes As ULong
                Dim lBestTotalBytes As Long = 0


                For Each sCard As String In aDirectories
                    sDirectoryName = "\" & sCard ' we check each storage card in turn ( on the Storage directory, there is none for IPAQ)

                    bDiskFreeOK = GetDiskFreeSpaceEx(sDirectoryName, ulFreeBytesAvailableToCaller, ulTotalNumberOfBytes, ulTotalNumberOfFreeBytes)
                    ' A card becomes the pick if its total bytes exceed the best so far and its
                    ' name contains neither IPAQ nor BUILT. A name containing CARD or SD wins at
                    ' any size. Later matches win, and the winner's size becomes the new bar.
                    If bDiskFreeOK AndAlso (((ulTotalNumberOfBytes > lBestTotalBytes) And Not sCard.ToUpper.Contains("IPAQ") And Not sCard.ToUpper.Contains("BUILT")) Or sCard.ToUpper.Contains("CARD") Or sCard.ToUpper.Contains("SD")) Then
                        sCardName = sCard
                        lBestTotalBytes = CLng(ulTotalNumberOfBytes)
                    End If
                Next

                NMEA.StorageCardName = "\" & sCardName

            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Expects the 10-character form from ConvertRad2Deg: hemisphere letter, DDD, then six minute
    ''' digits. Only the first five minute digits are shown. Example: "N051301234" gives "
    ''' 51°30.123' N". Input needs at least 9 characters; empty input gives a dash placeholder.
    ''' </summary>
    Public Function ConvertDeg2Disp(ByVal LenBr As String)
        If LenBr <> "" Then
            Dim sFormat As String = "{0,3:0}°{1,2:00}.{2,3:00}' {3,1}"
            Dim BrDeg As Double = Val(LenBr.Substring(1, 3))       ' Degrees
            Dim Brms As String = LenBr.Substring(4, 2)
            Dim Brdps As String = LenBr.Substring(6, 3)
            Return (String.Format(sFormat, BrDeg, Brms, Brdps, LenBr.Substring(0, 1)))
        Else
            Return "---°--.---' -"
        End If
    End Function


    Public Sub ConvertDeg2Rad(ByVal dLatitude As String, ByVal dLongitude As String, ByRef rLatitude As Double, ByRef rLongitude As Double)
        'coonverts NMEA degrees  to Radians
        ' both lat and longitude are strings as sent by NMEA with various leading 0s depending on 
        ' the representation of numbers within texts:- 
        'dLatitude = "N. or S DD.MMMMMM(M)" in degrees, Degrees, minutes and any decimel of a minute
        'dLongitude = "E. or W. DDD.MMMMMM(M)" in degrees, Degrees, minutes and any decimel of a minute

        'rLatitude = Value in Radians (+ North, - South)
        'rLongitude = Value in Radians (+ East, - West)

        ' Convert Degrees, minutes to rads (uses N and E positive)

        If dLatitude.StartsWith("N") Then
            ' The six digits are minutes times 10000, so dividing by 600000 gives degrees.
            ' Example: "N051301234" is 51 + 301234/600000 = 51.502057°, about 0.8989 rad. Any
            ' letter other than N counts as south.
            rLatitude = (Val(dLatitude.Substring(1, 3)) + Val(dLatitude.Substring(4, 6)) / 600000.0) / RAD
        Else
            rLatitude = -(Val(dLatitude.Substring(1, 3)) + Val(dLatitude.Substring(4, 6)) / 600000.0) / RAD
        End If

        'add noiminal longitude to get required longitude  - GPS does mod 2*pi reduction 
        If dLongitude.StartsWith("E") Then
            ' Any letter other than E counts as west.
            rLongitude = (Val(dLongitude.Substring(1, 3)) + Val(dLongitude.Substring(4, 6)) / 600000.0) / RAD
        Else
            rLongitude = -(Val(dLongitude.Substring(1, 3)) + Val(dLongitude.Substring(4, 6)) / 600000.0) / RAD
        End If
    End Sub
    ' reverse of above
    Public Sub ConvertRad2Deg(ByVal rLatitude As Double, ByVal rLongitude As Double, ByRef dLatitude As String, ByRef dLongitude As String)
        'Convert Radians to  NMEA Degresses given rLatitude and rLongitude in radians
        ' N as NMEA Latitude String N. or S DD.MMMMM minutes rounded up to nearest 5 places (0.06 in) done via LatMinText
        ' W as Longitude string  E. or W DDD.MMMMM minutes rounded up to nearest 5 places (0.06 in) as longitude does not change rapidly in the UK
        ' This gives good accuracy (0.2 in) and gets you actual waypoint which you took 
        ' before from your GPS. (a possible change as can put more digets into the display but not neeeded)

        Dim rLat As Single = rLatitude * RAD
        ' Single holds about 7 significant digits, so the last of the six minute digits can be off
        ' by a few units. Fix truncates toward zero and never rounds. Example: 51.502057° gives
        ' "N051301234".
        Dim rLon As Single = rLongitude * RAD
        If rLat < 0 Then
            dLatitude = String.Format("S{0,3:000}{1,6:000000}", Math.Abs(Fix(rLat)), Fix(Math.Abs(rLat - Fix(rLat)) * 600000))
        Else
            dLatitude = String.Format("N{0,3:000}{1,6:000000}", Fix(rLat), Fix((rLat - Fix(rLat)) * 600000))
        End If


        If rLon < 0 Then
            dLongitude = String.Format("W{0,3:000}{1,6:000000}", Math.Abs(Fix(rLon)), Fix(Math.Abs(rLon - Fix(rLon)) * 600000))
        Else
            dLongitude = String.Format("E{0,3:000}{1,6:000000}", Fix(rLon), Fix((rLon - Fix(rLon)) * 600000))
        End If

    End Sub
    Sub CursorWait(ByVal bCursor As Boolean)

        If bCursor = True Then
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Else
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End If
    End Sub
End Module
