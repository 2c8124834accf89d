' A form for editing the ordered waypoint list of a trip. On load it fills lstPoints with one text
' line per TripPlan entry. The Up, Down, Delete and Add actions change only the list strings and
' set bTripChanged. SetButtons keeps the buttons in line with the selection. On OK, TripSave
' writes the list in display order to a new .trip file, finding each waypoint again by rebuilding
' the same text, and then reloads the trip and updates frmNav.
Option Explicit On

Imports System.IO

Public Class frmTrip

    ''' <summary>
    ''' Cleared at the end of load and set by each edit, including every Add whatever the dialog
    ''' result. TripSave writes nothing while it is False.
    ''' </summary>
    Private bTripChanged As Boolean 'only if changes are made, save to disk

    Private Sub frmTrip_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'load the list with WP data
        Dim wp As Integer
        Dim i As Integer
        Dim s As String

        lstPoints.BeginUpdate()

        lstPoints.Items.Clear()
        ' TripPlan is read from 1 to Trip.Waypoints, and each entry gives an index into Waypoint.
        ' The line is the number, the first latitude character, seven latitude characters from
        ' index 2, the first nine longitude characters and the description. TripSave matches on
        ' this exact text, so both formats must stay the same.
        For i = 1 To Trip.Waypoints
            wp = TripPlan(i).WpIndex
            s = Waypoint(wp).Nr & " " & Waypoint(wp).dLatitude.Substring(0, 1) & Waypoint(wp).dLatitude.Substring(2, 7) & " " & Waypoint(wp).dLongitude.Substring(0, 9) & " " & Waypoint(wp).Description
            lstPoints.Items.Add(s)
        Next

        lstPoints.EndUpdate()
        'set the new selected index and set buttons accordingly
        If Trip.Waypoints > 0 Then lstPoints.SelectedIndex = 0 Else SetButtons()

        ' Filling the list is not an edit, so the flag is cleared afterwards.
        bTripChanged = False
    End Sub

    Private Sub lstPoints_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstPoints.SelectedIndexChanged
        SetButtons()

    End Sub

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        'close trip management and save TripFile to text file
        TripSave()
        Me.Close()
    End Sub

    Private Sub btUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btUp.Click
        WaypointUp()
    End Sub


    Private Sub btDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDown.Click
        WaypointDown()
    End Sub

    Private Sub btDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDel.Click
        WaypointDelete()
    End Sub

    Private Sub btAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAdd.Click
        WaypointAdd()
    End Sub

    ''' <summary>
    ''' Swaps the selected line with the one above and moves the selection with it. The selection
    ''' change runs SetButtons through the handler. At index 0, or with no selection, nothing
    ''' happens.
    ''' </summary>
    Private Sub WaypointUp()
        Dim tmp As Object
        If lstPoints.SelectedIndex > 0 Then
            tmp = lstPoints.Items(lstPoints.SelectedIndex)
            lstPoints.Items(lstPoints.SelectedIndex) = lstPoints.Items(lstPoints.SelectedIndex - 1)
            lstPoints.Items(lstPoints.SelectedIndex - 1) = tmp
            lstPoints.SelectedIndex -= 1

            bTripChanged = True
        End If
    End Sub

    Private Sub WaypointDown()
        Dim tmp As Object

        ' Requires a selection that is not the last line. The selection moves down with the item.
        If lstPoints.SelectedIndex < (lstPoints.Items.Count - 1) And lstPoints.SelectedIndex >= 0 Then
            tmp = lstPoints.Items(lstPoints.SelectedIndex)
            lstPoints.Items(lstPoints.SelectedIndex) = lstPoints.Items(lstPoints.SelectedIndex + 1)
            lstPoints.Items(lstPoints.SelectedIndex + 1) = tmp
            lstPoints.SelectedIndex += 1

            bTripChanged = True
        End If
    End Sub

    ''' <summary>
    ''' Keeps the selection at the same position, or on the new last line if the last one was
    ''' removed. For example, with three lines, deleting index 2 selects index 1. Deleting the only
    ''' line sets the index to -1.
    ''' </summary>
    Private Sub WaypointDelete()
        Dim iNr As Integer
        If lstPoints.Items.Count > 0 And lstPoints.SelectedIndex >= 0 Then
            iNr = lstPoints.SelectedIndex
            lstPoints.Items.RemoveAt(lstPoints.SelectedIndex)
            If iNr < lstPoints.Items.Count Then
                lstPoints.SelectedIndex = iNr
            Else
                lstPoints.SelectedIndex = (lstPoints.Items.Count - 1)
            End If
            SetButtons()

            bTripChanged = True
        End If
    End Sub

    Private Sub WaypointAdd()
        'add waypoint to the end of list (modal form)
        frmWaypoint.ShowDialog()
        ' If the list now holds exactly one line, it is selected so the buttons are computed
        ' against a selection.
        If lstPoints.Items.Count = 1 Then lstPoints.SelectedIndex = 0
        SetButtons()

        bTripChanged = True
    End Sub

    ''' <summary>
    ''' Does nothing unless bTripChanged is set. The file name is a timestamp in the form
    ''' yyyyMMddHHmmss in My Documents, so each save makes a new file.
    ''' </summary>
    Private Sub TripSave()
        'store Trip in textfile, Name is now(used for all practical purposes)
        Dim s As String
        If bTripChanged = True Then
            'Save Trip to file
            Dim fs As StreamWriter
            Dim i As Integer
            Dim j As Integer
            CursorWait(True)
            If lstPoints.Items.Count > 0 Then
                'There must be at least ONE waypoint in the list
                Trip.FileName = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & DateTime.Now.ToString("yyyyMMddHHmmss") & ".trip"
                fs = File.CreateText(Trip.FileName)
                fs.WriteLine(DateTime.Now.ToString)
                For j = 0 To (lstPoints.Items.Count - 1)
                    ' For each list line, searches Waypoint(1..Trip.Waypoints) for the entry whose
                    ' rebuilt text equals it. Exit For leaves i on the match.
                    For i = 1 To Trip.Waypoints
                        s = Waypoint(i).Nr & " " & Waypoint(i).dLatitude.Substring(0, 1) & Waypoint(i).dLatitude.Substring(2, 7) & " " & Waypoint(i).dLongitude.Substring(0, 9) & " " & Waypoint(i).Description
                        If lstPoints.Items(j) = s Then
                            Exit For
                        End If
                    Next
                    ' Comma-separated fields: group, chart, number, then latitude and longitude. A
                    ' dot is inserted into the latitude after index 5 and into the longitude after
                    ' index 5, and the description comes last.
                    fs.WriteLine(Waypoint(i).Group & "," & Waypoint(i).Chart & "," & Waypoint(i).Nr & "," & Waypoint(i).dLatitude.Substring(0, 1) & Waypoint(i).dLatitude.Substring(2, 4) & "." & Waypoint(i).dLatitude.Substring(6) & _
                                 "," & Waypoint(i).dLongitude.Substring(0, 6) & "." & Waypoint(i).dLongitude.Substring(6) & _
                                "," & Waypoint(i).Description)
                Next j
                ' The writer is flushed and closed before TripLoad runs, so the file is complete.
                fs.Flush()
                fs.Close()

                TripLoad() 'Reload all trip waypoints into TripPlan()
                ' frmNav shows only the part of the path after the last backslash.
                frmNav.lblTripFile.Text = Trip.FileName.Substring(Trip.FileName.LastIndexOf("\") + 1)
                frmNav.btTripReverse.ForeColor = Color.Black
                frmNav.btTripReverse.Enabled = True
            Else
                'unload Trip
                TripNew()
                ' With an empty list the trip is unloaded and reversing is disabled.
                frmNav.btTripReverse.ForeColor = Color.Black
                frmNav.btTripReverse.Enabled = False
            End If
            CursorWait(False)
        End If

    End Sub

    Private Sub SetButtons()
        ' With no selection or no lines, Up, Down and Delete are all off. Otherwise Up is off on
        ' the first line and Down is off on the last.
        If (lstPoints.SelectedIndex < 0) Or (lstPoints.Items.Count <= 0) Then
            btUp.Enabled = False
            btDown.Enabled = False
            btDel.Enabled = False
        Else
            btDel.Enabled = True
            If lstPoints.SelectedIndex = 0 Then btUp.Enabled = False Else btUp.Enabled = True
            If lstPoints.SelectedIndex = (lstPoints.Items.Count - 1) Then btDown.Enabled = False Else btDown.Enabled = True
        End If
        ' The limit is checked against Trip.Waypoints and not against the list count.
        If Trip.Waypoints >= MAXWAYPOINTS Then
            btAdd.Enabled = False
        Else
            btAdd.Enabled = True
        End If
    End Sub


End Class
