''' <summary>
''' Edits one waypoint of the current trip. On load, the fields are filled from the row selected in
''' frmTrip.lstPoints, or from defaults. OK stores the fields as a new entry in the shared Waypoint
''' array and writes a matching text row into that list. Latitude and longitude are held as packed
''' 9-character strings (hemisphere letter, padded degrees, two minute digits, three decimal
''' digits), and list rows are built from them, so finding a waypoint on load needs both handlers to
''' build row text the same way. KeyPress handlers limit typing, and LostFocus handlers pad values
''' and mark out-of-range ones red, which OK reads as its validity flag.
''' </summary>
Public Class frmWaypoint

    '******************************************************************
    '**************************** Sub/Functions ***********************
    '******************************************************************

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click

        ' A coordinate left red by its LostFocus check is out of range and not in the packed form.
        If txtLatDeg.ForeColor = Color.Red Or txtLatMin.ForeColor = Color.Red Or txtLonDeg.ForeColor = Color.Red Or txtLonMin.ForeColor = Color.Red Then Exit Sub
        CursorWait(True)
        InputPanel.Enabled = False

        'Save this Waypoint in Waypoint Structure
        Trip.Waypoints += 1
        ' Waypoints are stored 1-based: the incremented count is the new slot, so the first
        ' waypoint goes to Waypoint(1).
        Dim iCnt As Integer = Trip.Waypoints
        Waypoint(iCnt).Group = txtGroup.Text.Trim
        Waypoint(iCnt).Chart = txtChart.Text.Trim
        Waypoint(iCnt).Nr = txtNr.Text.Trim
        Waypoint(iCnt).Description = txtDescription.Text.Trim
        If rbNorth.Checked = True Then
            ' Packs e.g. 45° 12.345' N as "N0" + "45" + "12" + "345" = "N04512345"; the extra 0
            ' gives latitude the same three degree digits as longitude. The Substring calls rely
            ' on txtLatMin holding the "mm.mmm" form set by Load or LostFocus.
            Waypoint(iCnt).dLatitude = "N0" + txtLatDeg.Text + txtLatMin.Text.Substring(0, 2) + txtLatMin.Text.Substring(3, 3)
        Else
            Waypoint(iCnt).dLatitude = "S0" + txtLatDeg.Text + txtLatMin.Text.Substring(0, 2) + txtLatMin.Text.Substring(3, 3)
        End If
        If rbEast.Checked = True Then
            ' Longitude degrees already have three digits, so 7° 12.345' E gives "E00712345".
            Waypoint(iCnt).dLongitude = "E" + txtLonDeg.Text + txtLonMin.Text.Substring(0, 2) + txtLonMin.Text.Substring(3, 3)
        Else
            Waypoint(iCnt).dLongitude = "W" + txtLonDeg.Text + txtLonMin.Text.Substring(0, 2) + txtLonMin.Text.Substring(3, 3)
        End If

        'Write the Waypoint to the listbox in frmTrip
        If frmTrip.lstPoints.SelectedIndex >= 0 Then
            ' Row text drops latitude's pad 0, so for the examples above it reads "001 N4512345
            ' E00712345 Desc". Inserting at the selected index puts the new row above the
            ' selection; with nothing selected it is appended.
            frmTrip.lstPoints.Items.Insert(frmTrip.lstPoints.SelectedIndex, Waypoint(iCnt).Nr + " " + _
                                          Waypoint(iCnt).dLatitude.Substring(0, 1) + _
                                          Waypoint(iCnt).dLatitude.Substring(2, 7) + " " + _
                                          Waypoint(iCnt).dLongitude.Substring(0, 9) + " " + _
                                          Waypoint(iCnt).Description)
        Else
            frmTrip.lstPoints.Items.Add(Waypoint(iCnt).Nr + " " + _
                                      Waypoint(iCnt).dLatitude.Substring(0, 1) + _
                                      Waypoint(iCnt).dLatitude.Substring(2, 7) + " " + _
                                      Waypoint(iCnt).dLongitude.Substring(0, 9) + " " + _
                                      Waypoint(iCnt).Description)

        End If

        CursorWait(False)
        Close()


    End Sub

    Private Sub frmWaypoint_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' With no row selected the fields take the defaults, as for an empty list.
        If frmTrip.lstPoints.SelectedIndex >= 0 Then

            Dim iCnt As Integer
            Dim sItem As String

            Dim iPoint As Integer = frmTrip.lstPoints.SelectedIndex
            ' Finds the waypoint by rebuilding each row text as btOK_Click does and comparing it
            ' with the selected row; the loop exits with iCnt at the first match.
            For iCnt = 1 To Trip.Waypoints
                sItem = Waypoint(iCnt).Nr + " " + _
                         Waypoint(iCnt).dLatitude.Substring(0, 1) + _
                         Waypoint(iCnt).dLatitude.Substring(2, 7) + " " + _
                         Waypoint(iCnt).dLongitude.Substring(0, 9) + " " + _
                         Waypoint(iCnt).Description
                If frmTrip.lstPoints.Items.Item(iPoint) = sItem Then Exit For
            Next

            txtGroup.Text = Waypoint(iCnt).Group
            txtChart.Text = Waypoint(iCnt).Chart
            txtNr.Text = Waypoint(iCnt).Nr
            txtDescription.Text = Waypoint(iCnt).Description
            If Waypoint(iCnt).dLatitude.StartsWith("N") Then
                rbNorth.Checked = True
            Else
                rbSouth.Checked = True
            End If
            ' Unpacks fixed positions: for "N04512345" the degrees are characters 2-3 ("45") and
            ' the minutes become "12" + "." + "345".
            txtLatDeg.Text = Waypoint(iCnt).dLatitude.Substring(2, 2)
            txtLatMin.Text = Waypoint(iCnt).dLatitude.Substring(4, 2) + "." + _
                             Waypoint(iCnt).dLatitude.Substring(6, 3)
            If Waypoint(iCnt).dLongitude.StartsWith("E") Then
                rbEast.Checked = True
            Else
                rbWest.Checked = True
            End If
            ' For "E00712345" the degrees are characters 1-3 ("007").
            txtLonDeg.Text = Waypoint(iCnt).dLongitude.Substring(1, 3)
            txtLonMin.Text = Waypoint(iCnt).dLongitude.Substring(4, 2) + "." + _
                             Waypoint(iCnt).dLongitude.Substring(6, 3)
        Else

            txtGroup.Text = ""
            txtChart.Text = ""
            ' Defaults are already in the padded forms the LostFocus handlers produce, so OK can
            ' pack them unchanged.
            txtNr.Text = "001"
            txtDescription.Text = ""
            rbNorth.Checked = True
            txtLatDeg.Text = "00"
            txtLatMin.Text = "00.000"
            rbEast.Checked = True
            txtLonDeg.Text = "000"
            txtLonMin.Text = "00.000"

        End If

        txtGroup.Focus()
    End Sub

    Private Sub TextBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGroup.GotFocus, txtChart.GotFocus, _
                                                txtNr.GotFocus, txtLatDeg.GotFocus, _
                                                txtLatMin.GotFocus, txtLonMin.GotFocus, _
                                                txtLonDeg.GotFocus, txtDescription.GotFocus
        ' The input panel is on while a text box has focus; the radio button handler below turns
        ' it off again.
        InputPanel.Enabled = True

    End Sub

    Private Sub RadioButton_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbSouth.GotFocus, rbNorth.GotFocus, rbWest.GotFocus, rbEast.GotFocus
        InputPanel.Enabled = False
    End Sub

    Private Sub TextBoxNumbersOnly_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNr.KeyPress, txtLatDeg.KeyPress, txtLonDeg.KeyPress

        ' Only digits and backspace pass; setting Handled discards any other key.
        If ("0123456789" & vbBack).Contains(CStr(e.KeyChar)) = False Then
            PlaySound(2)
            e.Handled = True
        End If


    End Sub

    Private Sub TextBoxDecimalNumbersOnly_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLatMin.KeyPress, txtLonMin.KeyPress

        ' Same filter plus the decimal point; where the point sits is not checked here but fixed
        ' on LostFocus.
        If ("0123456789." & vbBack).Contains(CStr(e.KeyChar)) = False Then
            PlaySound(2)
            e.Handled = True
        End If


    End Sub

    Private Sub txtLatDeg_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLatDeg.LostFocus
        ' Val reads the leading number, so empty text counts as 0. Above 89 the box turns red and
        ' takes focus back; otherwise the value is padded, e.g. "7" to "07", and the red mark
        ' cleared.
        If Val(txtLatDeg.Text) > 89 Then
            txtLatDeg.ForeColor = Color.Red
            PlaySound(2)
            txtLatDeg.Focus()
        Else
            txtLatDeg.Text = Format(Val(txtLatDeg.Text), "00")
            txtLatDeg.ForeColor = Color.Black
        End If
    End Sub

    Private Sub txtLatMin_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLatMin.LostFocus
        If Val(txtLatMin.Text) > 59.999 Then
            txtLatMin.ForeColor = Color.Red
            PlaySound(2)
            txtLatMin.Focus()
        Else
            ' E.g. "5.5" becomes "05.500". Format uses the current culture's decimal separator, so
            ' Mid$ forces a point at the third character, where btOK_Click and Load expect it.
            txtLatMin.Text = Format(Val(txtLatMin.Text), "00.000")
            Mid$(txtLatMin.Text, 3, 1) = "."
            txtLatMin.ForeColor = Color.Black
        End If


    End Sub

    Private Sub txtLonDeg_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLonDeg.LostFocus
        ' Same check as latitude degrees, with limit 179 and three digits, e.g. "7" to "007".
        If Val(txtLonDeg.Text) > 179 Then
            txtLonDeg.ForeColor = Color.Red
            PlaySound(2)
            txtLonDeg.Focus()
        Else
            txtLonDeg.Text = Format(Val(txtLonDeg.Text), "000")
            txtLonDeg.ForeColor = Color.Black
        End If
    End Sub

    Private Sub txtLonMin_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLonMin.LostFocus
        ' Anything above 59.999, such as "60" or "59.9999", is out of range and stays red until
        ' corrected.
        If Val(txtLonMin.Text) > 59.999 Then
            txtLonMin.ForeColor = Color.Red
            PlaySound(2)
            txtLonMin.Focus()
        Else
            txtLonMin.Text = Format(Val(txtLonMin.Text), "00.000")
            Mid$(txtLonMin.Text, 3, 1) = "."
            txtLonMin.ForeColor = Color.Black
        End If
    End Sub

    Private Sub txtNr_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNr.LostFocus
        ' Pads to three digits, e.g. "7" to "007" and empty text to "000"; longer numbers keep all
        ' their digits.
        txtNr.Text = Format(Val(txtNr.Text), "000")
    End Sub
End Class
