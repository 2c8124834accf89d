' Tests trip navigation: the sample trip against the track.nmea replay, and small trips written to
' a temporary file against fixes set by hand. OpenSampleAtStart reads one fix before opening the
' sample, TripFile writes rules.trip, and FixAt puts the boat at a position as a valid fix. The
' NMEA, Trip and TripPlan state is shared, so each test sets what it reads, calls TripCalculate
' after each change of position, and calls DisplayUpdate before reading labels.
Imports System.IO

Public Class TripTests
    Private ReadOnly SampleTrip As String = Stubs & "/sample.trip"

    ' The sample trip opened at the first fix of the sample recording.
    Private Function OpenSampleAtStart() As frmNav
        Dim f As frmNav = MainForm()
        AppInit()
        Connect("track.nmea")
        ' One read puts the boat at the first fix before the trip opens.
        NmeaRead()
        OpenTrip(SampleTrip)
        Return f
    End Function

    ' A trip with the waypoints given (latitude, longitude) in the form of a .trip file.
    Private Function TripFile(ByVal ParamArray points() As String) As String
        Dim sFile As String = Path.Combine(Path.GetTempPath(), "rules.trip")
        ' A header line, then one line per point: TripFile("N0001.000,E00000.000") writes
        ' R,C,1,N0001.000,E00000.000,WP1.
        File.WriteAllLines(sFile, {"rules"}.Concat(points.Select(Function(p, i) "R,C," & (i + 1) & "," & p & ",WP" & (i + 1))))
        Return sFile
    End Function

    ' The boat at a position in minutes north and east of 0°/0°, as a valid fix.
    Private Sub FixAt(ByVal dNorth As Double, ByVal dEast As Double)
        NMEA.OK = True
        ' Only the radian fields carry the position; a minute of latitude is one nautical mile, so
        ' the boat at 0/0 and a point 1' N, 1' E lie √2 miles apart.
        NMEA.dLatitude = "N000000000"
        NMEA.dLongitude = "E000000000"
        NMEA.rLatitude = dNorth / 60 / RAD
        NMEA.rLongitude = dEast / 60 / RAD
    End Sub

    <Fact>
    Public Sub OpenedTripShowsWayToFirstWaypoint()
        Dim f As frmNav = OpenSampleAtStart()
        TripCalculate()
        f.DisplayUpdate()
        Assert.EndsWith("Corner 1", f.lblWaypoint.Text)
        ' The course to steer shows as three digits of whole degrees.
        Assert.Equal("040", f.lblCTS.Text)
        Assert.Equal("0.11", f.lblDTG.Text)
        Assert.Equal("0.45", f.lblTripTotalMiles.Text)
        NmeaDisconnect()
    End Sub

    <Fact>
    Public Sub ReplayPassesEveryWaypointAndEndsTrip()
        Dim f As frmNav = OpenSampleAtStart()
        Dim passedAt As New List(Of Integer)
        For i As Integer = 1 To 99
            NmeaRead()
            TripCalculate()
            ' One entry for each step of CurWP and one when the trip ends, so a trip of four
            ' waypoints gives four.
            If Trip.CurWP > passedAt.Count + 1 Or Trip.Ended Then passedAt.Add(i)
            If i = 10 Then
                Assert.Equal(New TimeSpan(0, 0, 10), Trip.TimeDone)
                ' At 18 knots, ten seconds cover 18 / 3600 × 10 = 0.05 miles.
                Assert.Equal(0.05, Trip.MilesDone, 0.001)
                Assert.Equal(Trip.TotalMiles - Trip.MilesDone, Trip.DTG, 0.005)
                ' ETA is the fix time plus the distance left at the average speed.
                Assert.Equal(NMEA.dtTime + TimeSpan.FromHours(Trip.DTG / NMEA.dSpeedAvg), Trip.ETA)
                f.DisplayUpdate()
                Assert.Equal("0:00:10", f.lblTripTimeDone.Text)
            End If
            If Trip.Ended Then Exit For
        Next
        ' Each corner lies 20 m north of the track, five fixes before a turn (a leg is 25 fixes).
        Assert.Equal({22, 46, 69, 93}, passedAt)
        Assert.Equal(4, Trip.CurWP)
        ' At the end nothing is left to go, so the ETA is the time of the last fix.
        Assert.Equal(NMEA.dtTime, Trip.ETA)
        f.DisplayUpdate()
        Assert.Equal("---", f.lblXTE.Text)
        NmeaDisconnect()
    End Sub

    <Fact>
    Public Sub UpDownKeysAndTapsStepThroughWaypoints()
        Dim f As frmNav = OpenSampleAtStart()
        f.tabPanel.SelectedIndex = 0
        ' Up on waypoint 1 stays at 1; Down goes to 2.
        Handle(f, "OnKeyDown", New KeyEventArgs(Keys.Up))
        Assert.Equal(1, Trip.CurWP)
        Handle(f, "OnKeyDown", New KeyEventArgs(Keys.Down))
        Assert.Equal(2, Trip.CurWP)
        Handle(f, "tabNav_MouseUp", f.tabNav, New MouseEventArgs(MouseButtons.Left, 1, 200, 5, 0))
        Handle(f, "tabNav_MouseUp", f.tabNav, New MouseEventArgs(MouseButtons.Left, 1, 200, 5, 0))
        Handle(f, "tabNav_MouseUp", f.tabNav, New MouseEventArgs(MouseButtons.Left, 1, 200, 5, 0))
        ' Three taps at x 200 from waypoint 2 stop at 4, the last.
        Assert.Equal(4, Trip.CurWP)
        ' A label takes the tap itself and hands it on; lblWaypoint reaches past both sides.
        Handle(f.lblWaypoint, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 20 - f.lblWaypoint.Left, 5, 0))
        f.DisplayUpdate()
        Assert.EndsWith("Corner 3", f.lblWaypoint.Text)
        ' Figures in the low band show Height/HDOP, in the centre band VMG; their own hide them.
        For Each tap As KeyValuePair(Of Label, Panel) In {New KeyValuePair(Of Label, Panel)(f.lblLat, f.pnlNav2), New KeyValuePair(Of Label, Panel)(f.lblTTG, f.pnlNavVMG)}
            Handle(tap.Key, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
            Assert.True(tap.Value.Visible)
            ' Tapping the panel's first control hides the panel again.
            Handle(tap.Value.Controls(0), "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
            Assert.False(tap.Value.Visible)
        Next
        NmeaDisconnect()
    End Sub

    <Fact>
    Public Sub ResetAndReverseTrip()
        Dim f As frmNav = OpenSampleAtStart()
        f.tabPanel.SelectedIndex = 1
        f.btTripReverse.Enabled = True
        f.btTripReverse.PerformClick()
        ' TripPlan(0) stays put while the waypoints are reversed; red marks the reversed trip, and
        ' a second click restores the order.
        Assert.Equal({0, 4, 3, 2, 1}, TripPlan.Take(5).Select(Function(p) p.WpIndex))
        Assert.Equal(Color.Red, f.btTripReverse.ForeColor)
        f.btTripReverse.PerformClick()
        Assert.Equal({0, 1, 2, 3, 4}, TripPlan.Take(5).Select(Function(p) p.WpIndex))
        Assert.Equal(Color.Black, f.btTripReverse.ForeColor)

        For i As Integer = 1 To 30
            NmeaRead()
            TripCalculate()
        Next
        ' After 30 reads the first corner, passed at read 22, lies behind.
        Assert.Equal(2, Trip.CurWP)
        f.btTripReset.PerformClick()
        ' Reset starts the trip again from the current fix.
        Assert.Equal(1, Trip.CurWP)
        Assert.Equal(NMEA.dtTime, Trip.StartTime)
        Assert.Equal(0.0!, Trip.MilesDone)
        Assert.Equal(Trip.TotalMiles, Trip.DTG)
        NmeaDisconnect()
    End Sub

    <Fact>
    Public Sub LineThatCannotBeReadIsNoWaypoint()
        FixAt(0, 0)
        ' The third point has no longitude and so cannot be read.
        Dim sFile As String = TripFile("N0001.000,E00000.000", "N0002.000,E00000.000", "N0003", "N0004.000,E00000.000")
        Dim sShown As String = ""
        OnDialog(Sub() OpenTrip(sFile), Sub(d)
                                            sShown = d.GetType().Name
                                            d.AcceptButton.PerformClick()
                                        End Sub)
        ' The complaint is a message box, answered by its accept button.
        Assert.Equal("MessageBoxForm", sShown)
        ' Loading stops at the bad line, so the fourth point is dropped too; the total is 1 mile
        ' from the fix to WP1 plus 1 to WP2.
        Assert.Equal(2, Trip.Waypoints)
        Assert.Equal(2, Trip.TotalMiles, 3)
    End Sub

    <Fact>
    Public Sub ReverseOddNumberOfWaypoints()
        FixAt(0, 0)
        OpenTrip(TripFile("N0001.000,E00001.000", "N0002.000,E00002.000", "N0003.000,E00003.000"))
        TripReverse()
        ' With an odd count the middle waypoint stays in place.
        Assert.Equal({0, 3, 2, 1}, TripPlan.Take(4).Select(Function(p) p.WpIndex))
    End Sub

    <Theory>
    <InlineData("N0001.000,E00001.000", 45)>
    <InlineData("S0001.000,E00001.000", 135)>
    <InlineData("S0001.000,W00001.000", 225)>
    <InlineData("N0001.000,W00001.000", 315)>
    Public Sub CourseToWaypointInEachQuadrant(ByVal sPoint As String, ByVal iCourse As Integer)
        FixAt(0, 0)
        OpenTrip(TripFile(sPoint))
        TripCalculate()
        ' Radians turned to degrees, compared to one decimal place.
        Assert.Equal(iCourse, Trip.rCurWpCTS * 180 / Math.PI, 1)
        Assert.Equal(Math.Sqrt(2), Trip.CurWpDTG, 3)
    End Sub

    <Fact>
    Public Sub CrossTrackErrorSignShowsTheSide()
        Dim f As frmNav = MainForm()
        FixAt(0, 0)
        OpenTrip(TripFile("N0010.000,E00000.000"))
        ' The track runs north; the boat 1' east of it gives an XTE of -1, drawn left of the
        ' centre.
        FixAt(5, 1)
        TripCalculate()
        Assert.Equal(-1, Trip.CurWpXTE, 2)
        f.DisplayUpdate()
        Assert.True(f.lblgXTE.Left + f.lblgXTE.Width < f.tabNav.Width / 2)
        FixAt(5, -1)
        TripCalculate()
        Assert.Equal(1, Trip.CurWpXTE, 2)
        f.DisplayUpdate()
        Assert.Equal("1.00", f.lblXTE.Text)
        Assert.True(f.lblgXTE.Left > f.tabNav.Width / 2)
    End Sub

    <Fact>
    Public Sub PassingLastWaypointEndsTrip()
        FixAt(0, 0)
        OpenTrip(TripFile("N0001.000,E00000.000", "N0002.000,E00000.000"))
        ' The boat at 1.5' N has passed WP1 at 1' N, so CurWP moves to 2.
        FixAt(1.5, 0)
        TripCalculate()
        Assert.Equal(2, Trip.CurWP)
        Assert.Equal(0, Trip.Ended)
        ' Heading away from the waypoint gives no time to go.
        NMEA.dSpeedAvg = 5
        ' An average course of π is due south, away from the waypoint to the north.
        NMEA.rCourseAvg = Math.PI
        TripCalculate()
        Assert.Equal(TimeSpan.Zero, Trip.CurWpTTG)
        ' Past the last waypoint Ended becomes -1 while CurWP stays 2.
        FixAt(2.5, 0)
        TripCalculate()
        Assert.Equal(-1, Trip.Ended)
        Assert.Equal(2, Trip.CurWP)
    End Sub
End Class
