' Tests the NMEA input: replays track.nmea and a small rules.nmea written on the card through
' Connect and NmeaRead, and reads a GPS that a script emulates on /dev/ttyUSB0. The tests check
' the fields of NMEA and, after DisplayUpdate, the main window's labels. xUnit makes a new
' instance for each test and disposes it, so Dispose removes the rules file and today's log after
' every test.
Imports System.IO

Public Class GpsTests
    Implements IDisposable

    ' The card keeps only the sample recording for the program.
    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete("/Storage Card/rules.nmea")
        ' Today's log is the file the live test reads its fixes from.
        File.Delete("/Storage Card/NMEA" & DateTime.Today.ToString("yyyyMMdd") & ".nmea")
    End Sub

    <Fact>
    Public Sub ReplayShowsFixesAndStartsAgainAtTheEnd()
        Dim f As frmNav = MainForm()
        Connect("track.nmea")
        Assert.True(NMEA.Connected)
        NmeaRead()
        NmeaRead()
        NmeaRead()
        ' The third read gives 10:00:02, one second of the recording per read.
        Assert.Equal(New DateTime(2026, 6, 15, 10, 0, 2, DateTimeKind.Utc), NMEA.dtTime)
        Assert.Equal(18.0!, NMEA.dSpeed)
        Assert.Equal(45.0!, NMEA.dCourse)
        f.DisplayUpdate()
        ' Degrees are padded to three places and minutes shown with three decimals; lime marks a
        ' valid fix.
        Assert.Equal(" 51°58.007' N", f.lblLat.Text)
        Assert.Equal("  4°02.011' E", f.lblLon.Text)
        Assert.Equal(Color.Lime, f.lblLat.ForeColor)
        Assert.Equal("1.2", f.lblHDOP.Text)
        Assert.Contains("$GPRMC,100002.00", f.txtNMEA.Text)
        For i As Integer = 4 To 101
            NmeaRead()
        Next
        ' The 101st read is back on 10:00:00, so the replay has started over.
        Assert.Equal(New DateTime(2026, 6, 15, 10, 0, 0, DateTimeKind.Utc), NMEA.dtTime)
        NmeaDisconnect()
    End Sub

    <Fact>
    Public Sub LiveGpsOnSerialPortGivesFixesAndLog()
        Dim sLog As String = "/Storage Card/NMEA" & DateTime.Today.ToString("yyyyMMdd") & ".nmea"
        ' The path is quoted for bash in case it holds spaces.
        Dim gps As Process = Process.Start("bash", "'" & Stubs & "/gps.sh'")
        Try
            For i As Integer = 1 To 50
                ' Waits up to five seconds for the script to create the port.
                If File.Exists("/dev/ttyUSB0") Then Exit For
                Threading.Thread.Sleep(100)
            Next
            ' Cleared so the wait below passes only on a fix from this connection.
            NMEA.OK = False
            Connect("/dev/ttyUSB0")
            Assert.True(NMEA.Connected)
            For i As Integer = 1 To 50
                If NMEA.OK Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Assert.True(NMEA.OK)
            Assert.StartsWith("N05158", NMEA.dLatitude)
            ' Past the pauses between the fixes, where a read times out.
            Dim dtFirst As DateTime = NMEA.dtTime
            ' Waits until the fixes span two seconds, so the log covers the pauses where a read
            ' times out.
            For i As Integer = 1 To 50
                If NMEA.dtTime >= dtFirst.AddSeconds(2) Then Exit For
                Threading.Thread.Sleep(100)
            Next
            NmeaDisconnect()
            Assert.False(NMEA.Connected)
            Dim fixes As String() = File.ReadAllLines(sLog).Where(Function(l) l.StartsWith("$GPRMC,")).ToArray()
            Assert.True(fixes.Length >= 3)
            ' No $GPRMC line appears twice in the log across those pauses.
            Assert.Equal(fixes.Distinct(), fixes)
        Finally
            Process.Start("kill", gps.Id.ToString()).WaitForExit()
        End Try
    End Sub

    ' A fix in the south-west, then the next one with a bad checksum, then a void one.
    Private Sub ReplayRules()
        File.WriteAllLines("/Storage Card/rules.nmea", {
            "$GPRMC,120000.00,A,3352.1234,S,15112.5000,W,5.0,270.0,010126,,,A*56",
            "$GPRMC,120001.00,A,3353.0000,S,15112.5000,W,5.0,270.0,010126,,,A*00",
            "$GPRMC,120002.00,V,,,,,,,010126,,,N*78"})
        Connect("rules.nmea")
        NmeaRead()
    End Sub

    <Fact>
    Public Sub SouthAndWestAreNegative()
        ReplayRules()
        ' Hemisphere, three digits of degrees, then minutes times 10000: 33°52.1234' S gives
        ' S033521234.
        Assert.Equal("S033521234", NMEA.dLatitude)
        Assert.Equal("W151125000", NMEA.dLongitude)
        ' Dividing degrees by RAD gives radians; south and west come out negative.
        Assert.Equal(-(33 + 52.1234 / 60) / RAD, NMEA.rLatitude, 9)
        Assert.Equal(-(151 + 12.5 / 60) / RAD, NMEA.rLongitude, 9)
        ' Minutes are rounded to three decimals for display: 52.1234 shows as 52.123.
        Assert.Equal(" 33°52.123' S", ConvertDeg2Disp(NMEA.dLatitude))
    End Sub

    <Fact>
    Public Sub BadChecksumIsRefused()
        ReplayRules()
        NmeaRead()
        ' The second sentence fails its checksum: the first fix stays and the line is kept out of
        ' Stream.
        Assert.True(NMEA.Corrupt)
        Assert.Equal("S033521234", NMEA.dLatitude)
        Assert.DoesNotContain("3353.0000", NMEA.Stream)
    End Sub

    <Fact>
    Public Sub VoidFixIsNotOk()
        ReplayRules()
        Assert.True(NMEA.OK)
        NmeaRead()
        NmeaRead()
        ' The void sentence passes its checksum, yet clears OK and turns the latitude red.
        Assert.False(NMEA.Corrupt)
        Assert.False(NMEA.OK)
        MainForm().DisplayUpdate()
        Assert.Equal(Color.Red, MainForm().lblLat.ForeColor)
    End Sub
End Class
