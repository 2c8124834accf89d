' Refreshes the navigator form from shared GPS state in NMEA and trip state in Trip, TripPlan and
' Waypoint, and handles the form's taps, keys, buttons and preference combo boxes. DisplayUpdate
' refreshes only the tab on screen, or every tab when tbSimRate is below 2, and multiplies each
' distance and speed by the shared Units factor that the unit radio buttons set. Each pass ends by
' incrementing NMEA.Age, so the data turn to the "bad" colour after five passes unless something
' else lowers Age. Colour preferences reach the labels only through setColor, which turns the name
' picked in a combo box into a Color.
Partial Public Class frmNav
    Inherits Form

    ''' <summary>
    ''' Each block is gated on the selected tab or on tbSimRate below 2. The port handler forces
    ''' tbSimRate to 0 for a live source, so with a live GPS every tab is refreshed on every pass,
    ''' while a fast simulation refreshes only the tab on screen.
    ''' </summary>
    Public Sub DisplayUpdate()
        Me.SuspendLayout()

        ' Labels in the hidden half of a toggled panel are skipped unless every tab is being
        ' refreshed; this saves work when the simulation runs fast.
        If tabPanel.SelectedIndex = 0 Or tbSimRate.Value < 2 Then ' TAB #1: Navigator
            ' GPS data

            ' Do we need to update the labels ?
            If tbSimRate.Value < 2 Or pnlNav2.Visible = False Then
                ' ... lblLat, lblLon are visible
                lblLat.Text = ConvertDeg2Disp(NMEA.dLatitude)
                lblLon.Text = ConvertDeg2Disp(NMEA.dLongitude)
            End If
            If tbSimRate.Value < 2 Or pnlNav2.Visible = True Then
                ' ... lblHeight and lblHDOP are visible
                If Units = 1.0 Then
                    ' With nautical units (Units = 1) the height is shown in feet, at 3.2808399
                    ' feet per metre. Otherwise the metre value is shown as it is, which matches
                    ' the "Height (m)" caption.
                    lblHeight.Text = CInt(NMEA.dHeight * 3.2808399)
                Else
                    lblHeight.Text = CInt(NMEA.dHeight)
                End If
                lblHDOP.Text = Format(NMEA.Hdop, "0.0")
            End If
            lblCOG.Text = Format(NMEA.dCourseAvg, "000")
            ' Units scales the speed to the chosen unit: 6 kts becomes "6.0" in nautical mode and
            ' "11.1" (6 × 1.852) in km/h mode.
            lblSOG.Text = Format(NMEA.dSpeedAvg * Units, "##0.0")

            ' Set color according to the status of the received data
            If NMEA.Connected And NMEA.OK And NMEA.Age < 5 Then
                If tbSimRate.Value < 2 Or pnlNav2.Visible = False Then
                    ' ... lblLat, lblLon are visible
                    lblLat.ForeColor = setColor(cbColorGpsGood.SelectedItem)
                    lblLon.ForeColor = setColor(cbColorGpsGood.SelectedItem)
                End If
                If tbSimRate.Value < 2 Or pnlNav2.Visible = True Then
                    ' ... lblHeight and lblHDOP are visible
                    lblHeight.ForeColor = setColor(cbColorGpsGood.SelectedItem)
                    lblHDOP.ForeColor = setColor(cbColorGpsGood.SelectedItem)
                End If
                lblCOG.ForeColor = setColor(cbColorGpsGood.SelectedItem)
                lblSOG.ForeColor = setColor(cbColorGpsGood.SelectedItem)
            Else
                ' Color data w/ problem
                If tbSimRate.Value < 2 Or pnlNav2.Visible = False Then
                    ' ... lblLat, lblLon are visible
                    lblLat.ForeColor = setColor(cbColorGpsBad.SelectedItem)
                    lblLon.ForeColor = setColor(cbColorGpsBad.SelectedItem)
                End If
                If tbSimRate.Value < 2 Or pnlNav2.Visible = True Then
                    ' ... lblHeight and lblHDOP are visible
                    lblHeight.ForeColor = setColor(cbColorGpsBad.SelectedItem)
                    lblHDOP.ForeColor = setColor(cbColorGpsBad.SelectedItem)
                End If
                lblCOG.ForeColor = setColor(cbColorGpsBad.SelectedItem)
                lblSOG.ForeColor = setColor(cbColorGpsBad.SelectedItem)
                ' A disconnected receiver is also coloured bad, but it stays silent; only bad data
                ' from a live connection beeps.
                If NMEA.Connected Then PlaySound(0) ' if we are connected, beep to inform that data is bad
            End If

            ' Waypoint
            Dim curwp As Integer = TripPlan(Trip.CurWP).WpIndex
            ' The first line shows group, number and chart separated by twelve spaces, and the
            ' description goes on the second line.
            lblWaypoint.Text = Waypoint(curwp).Group.Trim() & Space(12) & Waypoint(curwp).Nr.Trim & _
                                Space(12) & Waypoint(curwp).Chart.Trim & vbNewLine & _
                                Waypoint(curwp).Description.Trim
            lblDTG.Text = Format(Trip.CurWpDTG * Units, "###0.00")
            ' Do we need to update the labels ?
            If tbSimRate.Value < 2 Or pnlNavVMG.Visible = False Then
                ' ... lblTTG is visible
                If Trip.CurWpTTG.TotalHours < 999 And Trip.CurWpTTG.TotalSeconds > 0 Then
                    lblTTG.Text = String.Format("{0:##0}:{1:00}:{2:00}", Int(Trip.CurWpTTG.TotalHours), Trip.CurWpTTG.Minutes, Trip.CurWpTTG.Seconds)
                Else
                    lblTTG.Text = "---"
                End If
            End If
            If tbSimRate.Value < 2 Or pnlNavVMG.Visible = True Then
                ' ... lblVMG is visible
                lblVMG.Text = Format(Trip.CurWpVMG * Units, "###0.0") 'Units = 1.852 for kmh
            End If
            ' The course is held in radians and converted to degrees here: 0.5 rad becomes 28.6°,
            ' which "000" formats as "029".
            lblCTS.Text = Format(Trip.rCurWpCTS * (180 / Math.PI), "000")
            If Not Trip.Ended Then
                ' Only the size of the XTE is printed; its side is shown by the bar below.
                lblXTE.Text = Format(Math.Abs(Trip.CurWpXTE * Units), "#0.00")
            Else
                lblXTE.Text = "---"
            End If
            ' Solve the XTE bar proportions ; XTE of 2 nm gives a graph of 119 pixels
            Dim Pos As Integer = Math.Sqrt(Math.Abs(Trip.CurWpXTE)) * 60 * Width240
            If Pos > 119 * Width240 Then Pos = 119 * Width240
            lblgXTE.Width = Pos
            ' A negative XTE draws the bar leftward so that it ends at x = 119; a positive one
            ' starts at 121. This leaves a two-unit gap at the centre.
            If Trip.CurWpXTE < 0 Then
                lblgXTE.Left = 119 * Width240 - Pos
            Else
                lblgXTE.Left = 121 * Width240
            End If

            ' lblBattery Bargraph
            lblgBatt.Height = GetBatteryPercent() / 100 * 80 * Height320
            Select Case lblgBatt.Height
                Case Is > 80 * Height320
                    lblgBatt.Height = 80 * Height320
                    lblgBatt.BackColor = Color.Lime
                Case 30 * Height320 To 80 * Height320
                    lblgBatt.BackColor = Color.Lime
                Case 11 * Height320 To 29 * Height320
                    lblgBatt.BackColor = Color.Yellow
                Case Else ' default gets run when none of the condidtions are met.
                    lblgBatt.BackColor = Color.Red
            End Select
            ' The bottom edge stays fixed at 290 × Height320, so the bar grows upward as its
            ' height changes.
            lblgBatt.Top = 290 * Height320 - lblgBatt.Height
            ' lblSatellites Bargraph
            lblgSats.Height = (12 - NMEA.Sats) * (7 * Height320) - 2 * Height320

        End If

        If tabPanel.SelectedIndex = 1 Or tbSimRate.Value < 2 Then ' TAB #2: Trip
            ' An empty file name means no trip is loaded, so the name is cleared, the reverse
            ' button goes back to black and the total shows "---".
            If Trip.FileName = "" Then
                lblTripFile.Text = ""
                btTripReverse.ForeColor = Color.Black
                lblTripTotalMiles.Text = "---"
            Else
                lblTripTotalMiles.Text = Format(Trip.TotalMiles * Units, "###0.00")
            End If
            ' The stored times are turned into local time before they are formatted.
            lblTripStartDate.Text = Trip.StartTime.ToLocalTime.ToString("dd-MM-yy")
            lblTripStartTime.Text = Trip.StartTime.ToLocalTime.ToString("HH:mm:ss")
            lblTripMilesDone.Text = Format(Trip.MilesDone * Units, "###0.00")
            ' Same hours:minutes:seconds layout as TTG, but with no 999-hour or zero check.
            lblTripTimeDone.Text = String.Format("{0:##0}:{1:00}:{2:00}", Int(Trip.TimeDone.TotalHours), Trip.TimeDone.Minutes, Trip.TimeDone.Seconds)

            lblTripArrDate.Text = Trip.ETA.ToLocalTime.ToString("dd-MM-yy")
            lblTripArrTime.Text = Trip.ETA.ToLocalTime.ToString("HH:mm:ss")
            lblTripMilesToGo.Text = Format(Trip.DTG * Units, "###0.00")
            If Trip.TTG.TotalHours < 999 And Trip.TTG.TotalSeconds > 0 Then
                lblTripTimeToGo.Text = String.Format("{0:##0}:{1:00}:{2:00}", Int(Trip.TTG.TotalHours), Trip.TTG.Minutes, Trip.TTG.Seconds)
            Else
                lblTripTimeToGo.Text = "---"
            End If
        End If

        If tabPanel.SelectedIndex = 2 Or tbSimRate.Value < 2 Then ' TAB #3: NMEA
            If NMEA.Connected Then
                btConnect.Text = "Disconnect"
                cbPorts.Enabled = False
            Else
                btConnect.Text = "Connect"
                cbPorts.Enabled = True
            End If

            If NMEA.Connected And NMEA.OK And NMEA.Age < 5 Then
                ' Data are good
                txtNMEA.ForeColor = setColor(cbColorGpsGood.SelectedItem)
            Else
                ' Data are wrong
                txtNMEA.ForeColor = setColor(cbColorGpsBad.SelectedItem)
            End If
            ' The whole NMEA stream replaces the text on each pass.
            txtNMEA.Text = NMEA.Stream
            ' make sure cursor stays at end of text box
            txtNMEA.SelectionStart = txtNMEA.TextLength
            txtNMEA.ScrollToCaret()
        End If

        Me.ResumeLayout()
        ' Age grows here on every pass whatever tab is shown, and it feeds the Age < 5 tests
        ' above.
        NMEA.Age += 1
    End Sub


#Region " Trap keys "
    ''' <summary>
    ''' Up and Down step through the waypoints only while the Navigator tab is selected; other keys
    ''' are ignored.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        If tabPanel.SelectedIndex = 0 Then
            Select Case e.KeyData
                Case Keys.Down
                    WaypointGoNext()
                Case Keys.Up
                    WaypointGoPrevious()
            End Select
        End If
    End Sub
#End Region


    Private Sub tabNav_MouseUp(ByVal sender As Object, _
       ByVal e As MouseEventArgs) Handles tabNav.MouseUp, picBattery.MouseUp, lblWaypoint.MouseUp, _
       lbllCTS.MouseUp, lblCTS.MouseUp, lbllDTG.MouseUp, lblDTG.MouseUp, lbllXTE.MouseUp, lblXTE.MouseUp, _
       lbllTTG.MouseUp, lblTTG.MouseUp, lblLat.MouseUp, lblLon.MouseUp, lblgBatt.MouseUp, lblgSats.MouseUp
        ' Tap zones: in the top 40 px the left half goes back a waypoint and the right half goes
        ' forward. The band from 40 to 140 toggles the VMG panel, below 200 toggles pnlNav2, and
        ' 140 to 200 does nothing. A label takes the tap itself, so the point is taken into
        ' tabNav's coordinates.
        Dim p As Point = tabNav.PointToClient(sender.PointToScreen(e.Location))
        If p.Y < 40 * Height320 Then ' top band
            If p.X < 120 * Width240 Then WaypointGoPrevious() Else WaypointGoNext()
        ElseIf p.Y < 140 * Height320 Then ' center band
            ' The second "=" is a comparison, so this line sets Visible to the opposite of its
            ' current value.
            pnlNavVMG.Visible = pnlNavVMG.Visible = False
        ElseIf p.Y > 200 * Height320 Then ' low band
            pnlNav2.Visible = pnlNav2.Visible = False
        End If
    End Sub

#Region " Trip "
    Private Sub btTripReset_Click(ByVal sender As Object, _
            ByVal e As EventArgs) Handles btTripReset.Click
        TripInit()
        tabPanel.Focus() ' Keep the focus on the TabPanel
    End Sub

    Private Sub btTripOpen_Click(ByVal sender As Object, _
            ByVal e As EventArgs) Handles btTripOpen.Click
        Dim Dialog As New OpenFileDialog
        Dialog.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        Dialog.Filter = "Trip files (*.trip)|*.trip|txt files (*.txt)|*.txt|All files (*.*)|*.*"
        Dialog.FilterIndex = 1
        If Dialog.ShowDialog = DialogResult.OK Then
            CursorWait(True)
            Trip.FileName = Dialog.FileName.Trim
            TripLoad()
            ' Only the part after the last backslash is shown, so "\Docs\a.trip" displays as
            ' "a.trip".
            If Trip.FileName.Contains("\") Then
                lblTripFile.Text = Trip.FileName.Substring(Trip.FileName.LastIndexOf("\") + 1)
            Else
                lblTripFile.Text = Trip.FileName
            End If
            ' A freshly loaded trip is unreversed, so the reverse button returns to black and is
            ' enabled.
            btTripReverse.ForeColor = Color.Black
            btTripReverse.Enabled = True
            CursorWait(False)
        End If
        tabPanel.Focus() ' Keep the focus on the TabPanel
    End Sub

    Private Sub btTripReverse_Click(ByVal sender As Object, _
            ByVal e As EventArgs) Handles btTripReverse.Click
        ' Reversing needs a loaded trip with at least two waypoints; otherwise the click does
        ' nothing.
        If Trip.FileName = "" Or Trip.Waypoints <= 1 Then Exit Sub
        TripReverse()
        ' The button colour flips on every reversal, so red means the trip has been reversed an
        ' odd number of times.
        If btTripReverse.ForeColor = Color.Red Then
            btTripReverse.ForeColor = Color.Black
        Else
            btTripReverse.ForeColor = Color.Red
        End If
        tabPanel.Focus() ' Keep the focus on the TabPanel
    End Sub

    Private Sub btTripEdit_Click(ByVal sender As Object, _
        ByVal e As EventArgs) Handles btTripEdit.Click
        frmTrip.ShowDialog()
        tabPanel.Focus() ' Keep the focus on the TabPanel
    End Sub
#End Region

#Region " NMEA "
    Private Sub cbPorts_SelectedIndexChanged(ByVal sender As Object, _
            ByVal e As EventArgs) Handles cbPorts.SelectedIndexChanged
        NMEA.Source = cbPorts.SelectedItem
        ' A source name ending in ".nmea", in any case, switches to simulation and shows the rate
        ' slider. Any other source hides the slider and sets it to 0, which makes DisplayUpdate
        ' refresh every tab.
        If NMEA.Source.ToLower.EndsWith(".nmea") Then
            SIMULATE = True
            tbSimRate.Visible = True
        Else
            SIMULATE = False
            tbSimRate.Visible = False
            tbSimRate.Value = 0
        End If
        tabPanel.Focus() ' Keep the focus on the TabPanel
    End Sub
#End Region


    ''' <summary>
    ''' The timer interval in ms is computed from the slider as ((10 − v) / 2.5) ^ ((10 − v) / 2.5)
    ''' × 4 − 24. v = 0 gives 4^4 × 4 − 24 = 1000 ms, and v = 2 gives about 141 ms, so a higher
    ''' slider value refreshes faster.
    ''' </summary>
    Private Sub tbSimRate_ValueChanged(ByVal sender As Object, _
                ByVal e As EventArgs) Handles tbSimRate.ValueChanged
        ' Manage the new Simulate rate
        timDisplay.Interval = Math.Pow((10 - tbSimRate.Value) / 2.5, (10 - tbSimRate.Value) / 2.5) * 4 - 24
    End Sub

    ' Action when a tab is selected
    Private Sub tabPanel_SelectedIndexChanged(ByVal sender As Object, _
        ByVal e As EventArgs) Handles tabPanel.SelectedIndexChanged
        ' Tab index 4 acts as a quit button. A Yes saves the preferences and closes the form; a No
        ' sends the user back to the Navigator tab.
        If tabPanel.SelectedIndex <> 4 Then Exit Sub
        ' Quit if TAB#5 is selected
        If MsgBox("Quit ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation) = MsgBoxResult.Yes Then
            PrefSave()
            Me.Close()
        Else
            tabPanel.SelectedIndex = 0
        End If
    End Sub

    Private Sub pnlNav2_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles pnlNav2.MouseUp, _
        lbllHeight.MouseUp, lblHeight.MouseUp, lbllHDOP.MouseUp, lblHDOP.MouseUp
        ' Tapping anywhere on the panel or its labels hides it again. The Navigator tap handler is
        ' what shows it.
        pnlNav2.Visible = False
    End Sub

    Private Sub pnlNavVMG_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles pnlNavVMG.MouseUp, _
        lbllVMG.MouseUp, lblVMG.MouseUp
        pnlNavVMG.Visible = False
    End Sub

    Private Sub rbUnitsNM_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbUnitsNM.CheckedChanged
        If rbUnitsNM.Checked Then
            ' Units = 1 keeps the stored nautical values as they are, and the captions change to
            ' nm, kts and ft to match.
            Units = 1
            lbllDTG.Text = "DTG (nm)"
            lbllXTE.Text = "XTE (nm)"
            lbllVMG.Text = "VMG (kts)"
            lbllSOG.Text = "SOG (kts)"
            lbllHeight.Text = "Height (ft)"
            lbllTripTotalMiles.Text = "Total Distance (nm)"
            lbllTripMilesDone.Text = "Travelled (nm)"
            lbllTripMilesToGo.Text = "To Go (nm)"
        End If
    End Sub

    Private Sub rbUnitsKM_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbUnitsKM.CheckedChanged
        If rbUnitsKM.Checked Then
            ' 1.852 km per nautical mile converts every distance and speed in DisplayUpdate;
            ' height is already in metres, so only its caption changes.
            Units = 1.852
            lbllDTG.Text = "DTG (km)"
            lbllXTE.Text = "XTE (km)"
            lbllVMG.Text = "VMG (kmh)"
            lbllSOG.Text = "SOG (kmh)"
            lbllHeight.Text = "Height (m)"
            lbllTripTotalMiles.Text = "Total Distance (km)"
            lbllTripMilesDone.Text = "Travelled (km)"
            lbllTripMilesToGo.Text = "To Go (km)"
        End If
    End Sub

#Region " Preferences Form THEME "
    ''' <summary>
    ''' Maps each colour name offered in the combo boxes to a Color. Some names map to other shades:
    ''' "Dark Green" gives Color.Green and "Green" gives Color.Lime. Any other name returns Nothing,
    ''' which for the Color structure is Color.Empty.
    ''' </summary>
    Private Function setColor(ByVal scolor As String) As System.Drawing.Color
        Select Case scolor
            Case "Black" : Return Color.Black
            Case "Dark Blue" : Return Color.DarkBlue
            Case "Dark Green" : Return Color.Green
            Case "Dark Cyan" : Return Color.DarkCyan
            Case "Dark Red" : Return Color.DarkRed
            Case "Dark Magenta" : Return Color.DarkMagenta
            Case "Brown" : Return Color.Brown
            Case "Light Gray" : Return Color.LightGray
            Case "Gray" : Return Color.Gray
            Case "Blue" : Return Color.Blue
            Case "Green" : Return Color.Lime
            Case "Cyan" : Return Color.Cyan
            Case "Red" : Return Color.Red
            Case "Magenta" : Return Color.Magenta
            Case "Yellow" : Return Color.Yellow
            Case "White" : Return Color.White
            Case Else : Return Nothing
        End Select
    End Function

    Private Sub cbColorBack_SelectedIndexChanged(ByVal sender As Object, _
            ByVal e As EventArgs) Handles cbColorBack.SelectedIndexChanged
        ' One background colour is applied to every tab page, both toggled panels, the NMEA text
        ' box and both colours of lblgSats.
        tabNav.BackColor = setColor(cbColorBack.SelectedItem)
        tabTrip.BackColor = setColor(cbColorBack.SelectedItem)
        tabNMEA.BackColor = setColor(cbColorBack.SelectedItem)
        tabPref.BackColor = setColor(cbColorBack.SelectedItem)
        tabQuit.BackColor = setColor(cbColorBack.SelectedItem)
        lblgSats.BackColor = setColor(cbColorBack.SelectedItem)
        lblgSats.ForeColor = setColor(cbColorBack.SelectedItem)
        pnlNavVMG.BackColor = setColor(cbColorBack.SelectedItem)
        pnlNav2.BackColor = setColor(cbColorBack.SelectedItem)
        txtNMEA.BackColor = setColor(cbColorBack.SelectedItem)
    End Sub

    Private Sub cbColorTripData_SelectedIndexChanged(ByVal sender As Object, _
                ByVal e As EventArgs) Handles cbColorTripData.SelectedIndexChanged
        ' Tab Navigator labels
        lblWaypoint.ForeColor = setColor(cbColorTripData.SelectedItem)
        lblCTS.ForeColor = setColor(cbColorTripData.SelectedItem)
        lblDTG.ForeColor = setColor(cbColorTripData.SelectedItem)
        lblXTE.ForeColor = setColor(cbColorTripData.SelectedItem)
        lblVMG.ForeColor = setColor(cbColorTripData.SelectedItem)
        lblTTG.ForeColor = setColor(cbColorTripData.SelectedItem)
        ' Tab Trips labels
        lblTripFile.ForeColor = setColor(cbColorTripData.SelectedItem)
        ' Trip-tab labels share the trip-data colour with the Navigator labels above.
        lblTripTotalMiles.ForeColor = setColor(cbColorTripData.SelectedItem)
        lblTripStartDate.ForeColor = setColor(cbColorTripData.SelectedItem)
        lblTripStartTime.ForeColor = setColor(cbColorTripData.SelectedItem)
        lblTripMilesDone.ForeColor = setColor(cbColorTripData.SelectedItem)
        lblTripTimeDone.ForeColor = setColor(cbColorTripData.SelectedItem)
        lblTripArrDate.ForeColor = setColor(cbColorTripData.SelectedItem)
        lblTripArrTime.ForeColor = setColor(cbColorTripData.SelectedItem)
        lblTripMilesToGo.ForeColor = setColor(cbColorTripData.SelectedItem)
        lblTripTimeToGo.ForeColor = setColor(cbColorTripData.SelectedItem)
        ' Tab Quit
        lblAsmName.ForeColor = setColor(cbColorTripData.SelectedItem)
    End Sub
#End Region

End Class
