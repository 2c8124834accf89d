''' <summary>
''' Plans and follows a sailing trip from shared Trip, TripPlan and Waypoint state. TripLoad reads
''' waypoints from a text file into Waypoint, TripPlan lists them in sailing order behind entry 0
''' (the start position), and TripInit totals the distance left along the track from each entry.
''' TripCalculate works from the latest NMEA values: course, distance, cross-track error and speed
''' toward the current waypoint, an advance of CurWP once that waypoint falls behind, and the
''' figures done and to go. Distances are nautical miles on a flat chart scaled by the cosine of the
''' mean latitude, and courses are radians clockwise from north. WaypointPass must run whenever
''' CurWP changes so the leg course matches the new leg.
''' </summary>
Module modNav

#Region "declarations"

    ''' <summary>
    ''' Waypoint and TripPlan are declared with this bound, so they have MAXWAYPOINTS + 1 slots:
    ''' slot 0 for the start position and slots 1 to MAXWAYPOINTS for loaded waypoints.
    ''' </summary>
    Public Const MAXWAYPOINTS As Integer = 300
    ''' <summary>
    ''' The d fields hold coordinates as text in the packed form TripLoad builds, or as copied from
    ''' NMEA for slot 0; the distance and course sums use only the r fields, in radians.
    ''' </summary>
    Public Structure structWaypoint
        Dim Group As String
        Dim Chart As String
        Dim Nr As String
        Dim Description As String
        Dim dLatitude As String
        Dim dLongitude As String
        Dim rLatitude As Double
        Dim rLongitude As Double
    End Structure

    ''' <summary>
    ''' WpIndex picks the Waypoint slot sailed at this plan position, so TripReverse can reorder the
    ''' trip without moving waypoints; TrackDTG is the miles along the track from this entry to the
    ''' last one.
    ''' </summary>
    Public Structure structTripPlan
        Dim WpIndex As Integer
        Dim TrackDTG As Single
    End Structure

    Public Structure structTrip
        Dim FileName As String
        Dim Description As String
        Dim Waypoints As Integer    ' the amount of waypoints aktiv in this trip
        Dim CurWP As Integer        ' the number to which we sail = "AIM" (The  0-leg is our current position) 1 <= CurWP <= Waypoints
        ''' <summary>
        ''' Holds 0 or True (-1); tests such as Not Trip.Ended use bitwise Not, which gives false
        ''' only for -1.
        ''' </summary>
        Dim Ended As Integer
        Dim GreatCircles As Integer
        Dim SoundOn As Integer
        Dim TotalMiles As Single
        Dim StartTime As DateTime
        Dim ETA As DateTime
        Dim MilesDone As Single
        Dim TimeDone As TimeSpan
        Dim DTG As Single
        Dim TTG As TimeSpan

        ''' <summary>
        ''' Bearing from the present position to the current waypoint; rCurTrackCTS is the course of
        ''' the leg ending there, and TripCalculate compares the two to detect passing.
        ''' </summary>
        Dim rCurWpCTS As Double
        Dim CurWpDTG As Single
        Dim rCurTrackCTS As Double
        Dim CurWpXTE As Single
        Dim CurWpTTG As TimeSpan
        Dim CurWpVMG As Single

        ''' <summary>
        ''' Distance and bearing back to the plan entry before CurWP; the distance feeds MilesDone.
        ''' </summary>
        Dim rPrevWpDTG As Single
        Dim rPrevWpCTS As Double

        ''' <summary>
        ''' Input and output of WaypointCalcAim: set AimWpIndex to a Waypoint slot, call it, then
        ''' read rAimCTS and AimDTG.
        ''' </summary>
        Dim AimWpIndex As Integer
        Dim rAimCTS As Double
        Dim AimDTG As Single
    End Structure

#End Region
#Region "member definitions"

    ''' <summary>
    ''' Minutes of arc per radian (180 / PI * 60), so an angle in radians times RAD60 gives nautical
    ''' miles.
    ''' </summary>
    Public Const RAD60 As Double = 3437.74677078494
    Public Const PI As Double = 3.14159265358979
    Public Const PI2 As Double = 6.28318530717959
    Public Trip As structTrip
    Public TripPlan(MAXWAYPOINTS) As structTripPlan
    Public Waypoint(MAXWAYPOINTS) As structWaypoint

#End Region
#Region "winapi declarations"

    ''' <summary>
    ''' Layout for GetSystemPowerStatusEx from the Windows CE core library; only BatteryLifePercent
    ''' is read.
    ''' </summary>
    Structure SYSTEM_POWER_STATUS_EX
        Public ACLineStatus As Byte
        Public BatteryFlag As Byte
        Public BatteryLifePercent As Byte ' between 0 and 100
        Public Reserved1 As Byte
        Public BatteryLifeTime As Int32
        Public BatteryFullLifeTime As Int32
        Public Reserved2 As Byte
        Public BatteryBackupFlag As Byte
        Public BackupBatteryLifePercent As Byte
        Public Reserved3 As Byte
        Public BackupBatteryLifeTime As Int32
        Public BackupBatteryFullLifeTime As Int32
    End Structure
    Declare Function GetSystemPowerStatusEx Lib "coredll.dll" (<System.Runtime.InteropServices.Out()> ByRef pStatus As SYSTEM_POWER_STATUS_EX, ByVal fUpdate As Boolean) As Boolean

#End Region


    Public Sub AppInit()
        NMEA.Stream = ""
        NMEA.dLatitude = ""
        NMEA.dLongitude = ""
        ' True is stored as -1 in the Integer field, which PlaySound treats as on.
        Trip.SoundOn = True
        TripNew()
    End Sub

    Public Sub AppQuit()
        NmeaDisconnect()
    End Sub

    Public Function GetBatteryPercent() As Integer

        Dim lPowerStatus As SYSTEM_POWER_STATUS_EX
        GetSystemPowerStatusEx(lPowerStatus, True)
        GetBatteryPercent = lPowerStatus.BatteryLifePercent

    End Function

    ''' <summary>
    ''' Numbers 1 to 5 pick a system sound and any other number, such as the 0 TripCalculate uses,
    ''' falls to a plain Beep; nothing plays while SoundOn is 0.
    ''' </summary>
    Sub PlaySound(ByVal iSound As Integer)
        If Trip.SoundOn = 0 Then Exit Sub
        Select Case iSound
            Case 1
                Media.SystemSounds.Asterisk.Play()
            Case 2
                Media.SystemSounds.Exclamation.Play()
            Case 3
                Media.SystemSounds.Question.Play()
            Case 4
                Media.SystemSounds.Hand.Play()
            Case 5
                Media.SystemSounds.Beep.Play()
            Case Else
                Beep()
        End Select
    End Sub

    ''' <summary>
    ''' The first line of Trip.FileName becomes the trip description and each later non-blank line
    ''' one waypoint of comma-separated Group, Chart, Nr, latitude, longitude and description.
    ''' Waypoints fill slots from 1 in file order and the plan starts in that order; a failing line
    ''' ends the read, keeps what came before, and TripInit runs on whatever was loaded.
    ''' </summary>
    Sub TripLoad()

        Dim sSatz() As String
        Dim i, iKomma As Integer
        Dim tr As System.IO.StreamReader = Nothing
        Dim sRead As String = ""

        Try
            i = 0
            tr = System.IO.File.OpenText(Trip.FileName)
            If tr.EndOfStream = False Then Trip.Description = tr.ReadLine.Trim

            ' Stopping at MAXWAYPOINTS keeps slot numbers inside the arrays; later lines stay
            ' unread.
            Do While Not tr.EndOfStream And i < MAXWAYPOINTS
                sRead = tr.ReadLine.Trim

                If sRead <> "" Then
                    i += 1
                    sSatz = sRead.Split(New Char() {","c})

                    Waypoint(i).Group = sSatz(0).Trim
                    Waypoint(i).Chart = sSatz(1).Trim
                    Waypoint(i).Nr = sSatz(2).Trim

                    ' Latitude
                    sSatz(3) = sSatz(3).Trim
                    iKomma = sSatz(3).IndexOf(".")
                    ' The first character is kept, the digits before the point become a five-digit
                    ' group and those after it, padded right to four, a four-digit group: N5412.3
                    ' gives N, 05412 and 3000, so N054123000. Without a point IndexOf returns -1
                    ' and Substring throws into the Catch.
                    Waypoint(i).dLatitude = String.Format("{0}{1:00000}{2:0000}", sSatz(3).Substring(0, 1), Val(sSatz(3).Substring(1, iKomma - 1)), Val(sSatz(3).Substring(iKomma + 1).PadRight(4, "0"c)))

                    ' Longitude
                    sSatz(4) = sSatz(4).Trim
                    iKomma = sSatz(4).IndexOf(".")
                    Waypoint(i).dLongitude = String.Format("{0}{1:00000}{2:0000}", sSatz(4).Substring(0, 1), Val(sSatz(4).Substring(1, iKomma - 1)), Val(sSatz(4).Substring(iKomma + 1).PadRight(4, "0"c)))

                    Waypoint(i).Description = sSatz(5)
                    ' Reuses iKomma as a counter to join fields 6 onward, restoring commas that
                    ' belonged to the description.
                    For iKomma = 6 To sSatz.Length - 1
                        Waypoint(i).Description = Waypoint(i).Description & "," & sSatz(iKomma)
                    Next

                    ConvertDeg2Rad(Waypoint(i).dLatitude, Waypoint(i).dLongitude, Waypoint(i).rLatitude, Waypoint(i).rLongitude)
                    TripPlan(i).WpIndex = i
                    ' Cleared after a complete waypoint so the Catch can tell that a failure came
                    ' from a half-read line, whose count is taken back.
                    sRead = ""
                End If
            Loop

        Catch ex As Exception
            ' A line that failed while it was read into its waypoint does not count.
            If sRead <> "" Then i -= 1
            MessageBox.Show("Cannot read file from disk. Original error: " & ex.Message)
        Finally
            If Not tr Is Nothing Then tr.Close()
        End Try

        Trip.Waypoints = i

        ' The warning shows once the count reaches MAXWAYPOINTS, which is also when further lines
        ' may be left unread.
        If Trip.Waypoints >= MAXWAYPOINTS Then
            MsgBox("Maximum waypoints exceeded", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical)
        End If
        TripInit()

    End Sub


    ''' <summary>
    ''' With FileName empty, WaypointPass inside TripInit marks the trip ended at once and sets
    ''' CurWP to 0.
    ''' </summary>
    Sub TripNew()
        Trip.FileName = ""
        Trip.Waypoints = 0
        Waypoint(0).Description = ""
        Waypoint(0).Group = ""
        Waypoint(0).Chart = ""
        Waypoint(0).Nr = ""
        TripInit()
    End Sub

    ''' <summary>
    ''' Restarts the trip at the current position, which is leg 0 in slot 0 of Waypoint. TrackDTG of a
    ''' plan entry is the distance along the track from it to the last waypoint; leg 0 counts only
    ''' once the current position is known.
    ''' </summary>
    Sub TripInit()
        Dim i As Integer
        ' Taken from NMEA even without a fix; TripCalculate resets it if that clock later runs
        ' backwards.
        Trip.StartTime = NMEA.dtTime
        If NMEA.OK Then
            Waypoint(0).dLatitude = NMEA.dLatitude
            Waypoint(0).dLongitude = NMEA.dLongitude
        Else
            ' Empty text in slot 0 marks a start without a fix; TripCalculate reruns TripInit once
            ' NMEA.OK turns true.
            Waypoint(0).dLatitude = ""
            Waypoint(0).dLongitude = ""
        End If
        Waypoint(0).rLatitude = NMEA.rLatitude
        Waypoint(0).rLongitude = NMEA.rLongitude
        TripPlan(0).WpIndex = 0
        Trip.CurWP = 1
        Trip.Ended = 0

        ' Sums backwards from the last entry: with legs of 5, 4 and 3 miles from slot 0 to the
        ' third waypoint, TrackDTG becomes 0, 3, 7 and 12 for entries 3 to 0, or 7 for entry 0
        ' without a fix. With no waypoints the loop never runs and TotalMiles is 0.
        TripPlan(Trip.Waypoints).TrackDTG = 0
        For i = Trip.Waypoints - 1 To 0 Step -1
            TripPlan(i).TrackDTG = TripPlan(i + 1).TrackDTG
            If i > 0 Or Waypoint(0).dLatitude <> "" Then
                TripPlan(i).TrackDTG += WaypointDistance(TripPlan(i).WpIndex, TripPlan(i + 1).WpIndex)
            End If
        Next
        Trip.TotalMiles = TripPlan(0).TrackDTG

        Trip.MilesDone = 0
        Trip.TimeDone = TimeSpan.Zero
        Trip.DTG = Trip.TotalMiles
        Trip.TTG = TimeSpan.Zero
        Trip.ETA = Trip.StartTime
        WaypointPass()
    End Sub

    ''' <summary>
    ''' Order matters: aim figures for the current waypoint, a possible advance, the distance back
    ''' to the previous entry, then trip totals that need both distances.
    ''' </summary>
    Sub TripCalculate()
        ' If we use the APP before connecting to the GPS then we get a time
        ' of "00:00:00 UTC". In this case is NMEA.dtTime < Trip.StartTime
        ' and we have to do a new timesetting.

        If NMEA.dtTime < Trip.StartTime Or (NMEA.dtTime - Trip.StartTime).TotalHours > 999 Then
            ' Clearing slot 0's text here makes the next line reinitialise the trip from the
            ' present fix.
            Trip.StartTime = NMEA.dtTime
            Waypoint(0).dLatitude = ""
        End If

        If NMEA.OK = True And Waypoint(0).dLatitude = "" Then TripInit()
        WaypointCalcCurrent()

        Dim dDiffCTS As Double

        If Not Trip.Ended Then
            ' Both courses lie roughly in 0 to 2 PI, so a difference between 90 and 270 degrees
            ' means the waypoint bears more than a right angle off the leg, behind the boat. Leg
            ' course 0 with bearing 3.1 gives 3.1, a pass; bearing 6.1 gives 6.1, above 1.5 PI,
            ' only about 10 degrees off.
            dDiffCTS = Math.Abs(Trip.rCurWpCTS - Trip.rCurTrackCTS)
            If dDiffCTS > PI / 2 And dDiffCTS < PI * 1.5 Then
                ' Alternates seven signals: 0 falls to the plain Beep and 1 plays the asterisk
                ' sound.
                PlaySound(0)
                PlaySound(1)
                PlaySound(0)
                PlaySound(1)
                PlaySound(0)
                PlaySound(1)
                PlaySound(0)
                ' Only one waypoint is passed per call; WaypointPass sets the new leg's course, or
                ' ends the trip after the last, before the aim figures are redone.
                Trip.CurWP += 1
                WaypointPass()
                WaypointCalcCurrent()

            End If
        End If

        WaypointCalcPrev()

        TripCalcSPDoneToGo()

    End Sub

    ''' <summary>
    ''' Swaps plan entries 1 to Waypoints end for end while entry 0 stays the start: with 4
    ''' waypoints i runs 0 and 1, swapping entries 4 and 1, then 3 and 2. TripInit then recomputes
    ''' all track distances.
    ''' </summary>
    Sub TripReverse()
        Dim i, iTemp As Integer
        iTemp = 0
        For i = 0 To (Trip.Waypoints - 1) \ 2
            iTemp = TripPlan(Trip.Waypoints - i).WpIndex
            TripPlan(Trip.Waypoints - i).WpIndex = TripPlan(i + 1).WpIndex
            TripPlan(i + 1).WpIndex = iTemp
        Next
        TripInit()
    End Sub


    ''' <summary>
    ''' Distance is the hypotenuse of the north and east offsets in miles from the present NMEA
    ''' position to Waypoint(AimWpIndex); a negative AimWpIndex gives zero course and distance.
    ''' </summary>
    Private Sub WaypointCalcAim()
        Dim dMLat, dDLat, dDLong As Double
        Dim iAim As Integer

        If Trip.AimWpIndex >= 0 Then
            iAim = Trip.AimWpIndex

            dMLat = (Waypoint(iAim).rLatitude + NMEA.rLatitude) / 2
            dDLat = Waypoint(iAim).rLatitude - NMEA.rLatitude
            dDLong = (Waypoint(iAim).rLongitude - NMEA.rLongitude) * Math.Cos(dMLat)

            ' Distance and Course to Aim waypoint
            Trip.AimDTG = Math.Sqrt((dDLat * RAD60) ^ 2 + (dDLong * RAD60) ^ 2)

            ' For a waypoint to the south-east dDLat is negative and dDLong positive, so Atan is
            ' negative and adding PI puts the course between PI/2 and PI; zero dDLat is handled
            ' apart so Atan never divides by zero.
            If dDLat > 0 Then
                If dDLong < 0 Then
                    Trip.rAimCTS = Math.Atan(dDLong / dDLat) + PI2
                Else
                    Trip.rAimCTS = Math.Atan(dDLong / dDLat)
                End If
            ElseIf dDLat < 0 Then
                Trip.rAimCTS = Math.Atan(dDLong / dDLat) + PI
            ElseIf dDLong > 0 Then
                Trip.rAimCTS = PI / 2
            ElseIf dDLong < 0 Then
                Trip.rAimCTS = PI * 1.5
            Else
                Trip.rAimCTS = 0
            End If

            ' The rhumb course is shifted by half the scaled longitude difference times the sine
            ' of the mean latitude, the sign chosen by hemisphere; the result can leave the 0 to 2
            ' PI range.
            If Trip.GreatCircles <> 0 Then
                If dMLat > 0 Then
                    Trip.rAimCTS = Trip.rAimCTS - (dDLong * (Math.Sin(dMLat) / 2))
                Else
                    Trip.rAimCTS = Trip.rAimCTS + (dDLong * (Math.Sin(dMLat) / 2))
                End If
            End If

        Else
            Trip.rAimCTS = 0
            Trip.AimDTG = 0
        End If

    End Sub

    Private Sub WaypointCalcCurrent()
        ' The current waypoint is the aim of WaypointCalcAim.
        Trip.AimWpIndex = TripPlan(Trip.CurWP).WpIndex
        WaypointCalcAim()
        Trip.rCurWpCTS = Trip.rAimCTS
        Trip.CurWpDTG = Trip.AimDTG
        ' Negative when the waypoint lies left of the leg's course.
        Trip.CurWpXTE = Trip.CurWpDTG * Math.Sin(Trip.rCurWpCTS - Trip.rCurTrackCTS)
        ' 6 knots with the average course 60 degrees off the bearing gives 3 knots; heading away
        ' makes it negative and CurWpTTG zero.
        Trip.CurWpVMG = NMEA.dSpeedAvg * Math.Cos(NMEA.rCourseAvg - Trip.rCurWpCTS)
        Trip.CurWpTTG = TimeToGo(Trip.CurWpDTG, Trip.CurWpVMG)
    End Sub

    ''' <summary>
    ''' The figures stop at the end of the trip, where WaypointPass has set the arrival time.
    ''' </summary>
    Private Sub TripCalcSPDoneToGo()
        If Not Trip.Ended Then
            ' The leg remainder plus the track distance beyond the current waypoint.
            Trip.DTG = Trip.CurWpDTG + TripPlan(Trip.CurWP).TrackDTG
            ' With TotalMiles 12, entry CurWP-1 at 7 miles to go and the boat 2 miles past it,
            ' MilesDone is 12 - 7 + 2 = 7.
            Trip.MilesDone = Trip.TotalMiles - TripPlan(Trip.CurWP - 1).TrackDTG + Trip.rPrevWpDTG
            Trip.TimeDone = NMEA.dtTime - Trip.StartTime
            ' Uses the average speed over ground, not VMG.
            Trip.TTG = TimeToGo(Trip.DTG, NMEA.dSpeedAvg)
            Trip.ETA = NMEA.dtTime + Trip.TTG
        End If
    End Sub

    ' Zero when not closing in, or when it would take 999 hours or more.
    Private Function TimeToGo(ByVal sMiles As Single, ByVal sKnots As Single) As TimeSpan
        If sKnots > 0 AndAlso sMiles / sKnots < 999 Then Return TimeSpan.FromHours(sMiles / sKnots)
        Return TimeSpan.Zero
    End Function

    ''' <summary>
    ''' The flat mid-latitude distance between two Waypoint slots; one minute of latitude apart
    ''' gives 1 mile.
    ''' </summary>
    Private Function WaypointDistance(ByVal iFrom As Integer, ByVal iTo As Integer) As Single
        Dim dMLat As Double = (Waypoint(iTo).rLatitude + Waypoint(iFrom).rLatitude) / 2
        Dim dDLat As Double = Waypoint(iTo).rLatitude - Waypoint(iFrom).rLatitude
        Dim dDLong As Double = (Waypoint(iTo).rLongitude - Waypoint(iFrom).rLongitude) * Math.Cos(dMLat)
        Return Math.Sqrt((dDLat * RAD60) ^ 2 + (dDLong * RAD60) ^ 2)
    End Function

    ''' <summary>
    ''' Mirrors WaypointCalcAim for the plan entry before CurWP, falling back to slot 0 when CurWP
    ''' is 0, as for an empty trip.
    ''' </summary>
    Private Sub WaypointCalcPrev()
        Dim dMLat, dDLat, dDLong As Double
        Dim iWaypoint As Integer

        If Trip.CurWP > 0 Then
            iWaypoint = TripPlan(Trip.CurWP - 1).WpIndex
        Else
            iWaypoint = 0
        End If

        dMLat = (Waypoint(iWaypoint).rLatitude + NMEA.rLatitude) / 2
        dDLat = Waypoint(iWaypoint).rLatitude - NMEA.rLatitude
        dDLong = (Waypoint(iWaypoint).rLongitude - NMEA.rLongitude) * Math.Cos(dMLat)

        ' Distance and Course to prev waypoint
        Trip.rPrevWpDTG = Math.Sqrt((dDLat * RAD60) ^ 2 + (dDLong * RAD60) ^ 2)

        If dDLat > 0 Then
            If dDLong < 0 Then
                Trip.rPrevWpCTS = Math.Atan(dDLong / dDLat) + PI2
            Else
                Trip.rPrevWpCTS = Math.Atan(dDLong / dDLat)
            End If
        ElseIf dDLat < 0 Then
            Trip.rPrevWpCTS = Math.Atan(dDLong / dDLat) + PI
        ElseIf dDLong > 0 Then
            Trip.rPrevWpCTS = PI / 2
        ElseIf dDLong < 0 Then
            Trip.rPrevWpCTS = PI * 1.5
        Else
            Trip.rPrevWpCTS = 0
        End If


        If Trip.GreatCircles <> 0 Then
            If dMLat > 0 Then
                Trip.rPrevWpCTS = Trip.rPrevWpCTS - (dDLong * (Math.Sin(dMLat) / 2))
            Else
                Trip.rPrevWpCTS = Trip.rPrevWpCTS + (dDLong * (Math.Sin(dMLat) / 2))
            End If
        End If

    End Sub

    Sub WaypointGoPrevious()
        ' Stops at 1 because entry 0 is the start position, not a waypoint to sail to.
        If Trip.CurWP > 1 Then
            Trip.CurWP -= 1
            WaypointPass()
        End If


    End Sub


    Sub WaypointGoNext()
        ' Manual stepping never ends a loaded trip; only TripCalculate's advance past the last
        ' waypoint does.
        If Trip.CurWP < Trip.Waypoints Then
            Trip.CurWP += 1
            WaypointPass()
        End If
    End Sub


    ''' <summary>
    ''' Sets rCurTrackCTS to the course from entry CurWP-1 to entry CurWP, with the quadrant and
    ''' great-circle rules of WaypointCalcAim.
    ''' </summary>
    Private Sub WaypointPass()
        Dim dMLat, dDLat, dDLong As Double
        Dim iCurWaypoint As Integer

        If Trip.CurWP <= Trip.Waypoints And Trip.FileName <> "" Then
            iCurWaypoint = TripPlan(Trip.CurWP).WpIndex
            dMLat = (Waypoint(iCurWaypoint).rLatitude + Waypoint(TripPlan(Trip.CurWP - 1).WpIndex).rLatitude) / 2
            dDLat = Waypoint(iCurWaypoint).rLatitude - Waypoint(TripPlan(Trip.CurWP - 1).WpIndex).rLatitude
            dDLong = (Waypoint(iCurWaypoint).rLongitude - Waypoint(TripPlan(Trip.CurWP - 1).WpIndex).rLongitude) * Math.Cos(dMLat)

            If dDLat > 0 Then
                If dDLong < 0 Then
                    Trip.rCurTrackCTS = Math.Atan(dDLong / dDLat) + PI2
                Else
                    Trip.rCurTrackCTS = Math.Atan(dDLong / dDLat)
                End If
            ElseIf dDLat < 0 Then
                Trip.rCurTrackCTS = Math.Atan(dDLong / dDLat) + PI
            ElseIf dDLong > 0 Then
                Trip.rCurTrackCTS = PI / 2
            ElseIf dDLong < 0 Then
                Trip.rCurTrackCTS = PI * 1.5
            Else
                Trip.rCurTrackCTS = 0
            End If

            If Trip.GreatCircles <> 0 Then
                If dMLat > 0 Then
                    Trip.rCurTrackCTS = Trip.rCurTrackCTS - (dDLong * (Math.Sin(dMLat) / 2))
                Else
                    Trip.rCurTrackCTS = Trip.rCurTrackCTS + (dDLong * (Math.Sin(dMLat) / 2))
                End If
            End If
            ' Clearing Ended lets WaypointGoPrevious reopen a finished trip.
            Trip.Ended = 0

        ElseIf Not Trip.Ended Then
            Trip.CurWP = Trip.Waypoints
            Trip.Ended = True
            Trip.ETA = NMEA.dtTime
        End If


    End Sub


End Module
