' Drives the trip editor on the sample trip through its buttons, its handlers and the Add dialog,
' then presses its OK and checks the trip in memory, the main window's file label and the file
' written. The Add test runs FillIn on the dialog through OnDialog and keeps what it saw in fields
' that are checked once the dialog has closed. Each test deletes the saved trip at its end.
Imports System.IO

Public Class EditTests
    ' The Trip tab's Edit, with the sample trip open.
    Private Function EditSample() As frmTrip
        MainForm()
        OpenTrip(Stubs & "/sample.trip")
        Dim t As frmTrip = Program.Forms.frmTrip
        t.Show()
        Return t
    End Function

    <Fact>
    Public Sub EditedTripIsSavedAndLoaded()
        Dim t As frmTrip = EditSample()
        Assert.Equal(4, t.lstPoints.Items.Count)
        Assert.False(t.btUp.Enabled)
        ' From Corner 1 to 4 with row 0 selected: Down gives 2,1,3,4; deleting row 3 leaves 2,1,3
        ' with the last row selected, so Down is off; Up then gives 2,3,1.
        t.btDown.PerformClick()
        t.lstPoints.SelectedIndex = 3
        t.btDel.PerformClick()
        Assert.False(t.btDown.Enabled)
        t.btUp.PerformClick()
        t.btOK.PerformClick()
        Assert.Equal(3, Trip.Waypoints)
        Assert.Equal({"Corner 2", "Corner 3", "Corner 1"}, Enumerable.Range(1, 3).Select(Function(i) Waypoint(TripPlan(i).WpIndex).Description))
        Assert.Equal(Trip.FileName.Substring(Trip.FileName.LastIndexOf("\") + 1), MainForm().lblTripFile.Text)
        Assert.Equal("SMP,C1,002,N5158.1000,E00402.3060,Corner 2", File.ReadAllLines(Trip.FileName)(1))
        File.Delete(Trip.FileName)
    End Sub

    ' What the Add dialog showed while it was open.
    Private sLoaded As String
    ''' <summary>
    ''' Set on the dialog's thread and read by the test only after OnDialog has joined that thread.
    ''' </summary>
    Private bLetterTaken, bDotTaken, bStayedOpen As Boolean
    Private colours As New List(Of Color)

    ' Types into the Add dialog as a user would, leaving the fields, then presses its OK.
    Private Sub FillIn(ByVal w As frmWaypoint)
        ' The Finally presses OK whatever fails, so the dialog closes and the click that opened it
        ' returns.
        Try
            sLoaded = w.txtDescription.Text
            Dim letter As New KeyPressEventArgs("x"c)
            Handle(w, "TextBoxNumbersOnly_KeyPress", w.txtLatDeg, letter)
            ' A handler that refuses a key marks it Handled, so Not Handled means the key was
            ' taken.
            bLetterTaken = Not letter.Handled
            Dim dot As New KeyPressEventArgs("."c)
            Handle(w, "TextBoxDecimalNumbersOnly_KeyPress", w.txtLatMin, dot)
            bDotTaken = Not dot.Handled

            ' The first three fields get out-of-range values (90, 180, 60) and turn red; btOK is
            ' pressed while two are red, and later entries make each field right.
            For Each sEntry As String In {"txtLatDeg=90", "txtLonDeg=180", "btOK", "txtLonMin=60",
                                          "txtNr=7", "txtLatDeg=52", "txtLatMin=30.5", "txtLonDeg=4", "txtLonMin=30.125"}
                If sEntry = "btOK" Then
                    ' OK with a field still red adds nothing.
                    w.btOK.PerformClick()
                    bStayedOpen = w.Visible
                    Continue For
                End If
                Dim txt As TextBox = w.Controls.Find(sEntry.Split("="c)(0), True)(0)
                txt.Text = sEntry.Split("="c)(1)
                Handle(w, txt.Name & "_LostFocus", txt, EventArgs.Empty)
                colours.Add(txt.ForeColor)
            Next
            w.txtDescription.Text = "Buoy"
        Finally
            w.btOK.PerformClick()
        End Try
    End Sub

    <Fact>
    Public Sub AddedWaypointIsCheckedAndSaved()
        Dim t As frmTrip = EditSample()
        OnDialog(Sub() t.btAdd.PerformClick(), Sub(w) FillIn(w))
        Assert.Equal("Corner 1", sLoaded)
        Assert.False(bLetterTaken)
        Assert.True(bDotTaken)
        Assert.Equal({Color.Red, Color.Red, Color.Red}, colours.Take(3))
        Assert.Equal(Color.Black, colours.Last)
        Assert.True(bStayedOpen)
        ' Row 0 was selected, so the dialog began from Corner 1 and the new row went in at 0; the
        ' list drops the points, 52°30.5' showing as N5230500.
        Assert.Equal("007 N5230500 E00430125 Buoy", t.lstPoints.Items(0))
        ' With no row selected the dialog starts from the defaults and adds at the end.
        t.lstPoints.SelectedIndex = -1
        OnDialog(Sub() t.btAdd.PerformClick(), Sub(w As frmWaypoint)
                                                  sLoaded = w.txtNr.Text
                                                  w.btOK.PerformClick()
                                              End Sub)
        Assert.Equal("001", sLoaded)
        Assert.Equal("001 N0000000 E00000000 ", t.lstPoints.Items(5))

        t.btOK.PerformClick()
        Assert.Equal(6, Trip.Waypoints)
        Assert.Equal("Buoy", Waypoint(1).Description)
        ' Stored minutes keep four decimals: 052 and 30.5000 give N052305000.
        Assert.Equal("N052305000", Waypoint(1).dLatitude)
        Assert.Equal("E004301250", Waypoint(1).dLongitude)
        File.Delete(Trip.FileName)
    End Sub
End Class
