' Prepares the main form on load and handles its settings, connection button and display timer.
' Load lists serial ports and storage-card .nmea files as sources, fills the assembly info labels
' and rescales controls from a 240x294 layout to the real tab size. It then runs AppInit, PrefLoad
' and the display timer, in that order. PrefLoad and PrefSave share a key=value .ini file whose
' path is the assembly location with ".exe" replaced by ".ini". Each timer tick runs trip
' calculation while connected and refreshes the display, less often at higher tbSimRate values.
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms

Partial Public Class frmNav
    Inherits System.Windows.Forms.Form

    Private Sub frmNav_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Hourglass
        CursorWait(True)
        'main form begin loading
        Me.SuspendLayout()
        'get serial ports on device
        Dim ports As String() = System.IO.Ports.SerialPort.GetPortNames()
        Dim port As String
        ' Ports are added before file names, so index 1 falls on the second port if there is one,
        ' otherwise on the first file.
        For Each port In ports
            Me.cbPorts.Items.Add(port)
        Next port
        Dim dirs As String()
        Dim d As String
        Try
            'gets list of .nmea files in storage card (if exists)
            FindStorageCard()
            ' Only the file name is listed. Any error here leaves just
            ' the serial ports.
            dirs = Directory.GetFiles(NMEA.StorageCardName, "*.nmea")
            For Each d In dirs
                Me.cbPorts.Items.Add(Path.GetFileName(d))
            Next d
        Catch ex As Exception
            'ignore if no files found
        End Try
        'apply defaults
        ' The second source, or the only one there is.
        Me.cbPorts.SelectedIndex = Math.Min(1, Me.cbPorts.Items.Count - 1)
        ' Each label takes the first attribute of its type on the executing assembly; the version
        ' shows Major.Minor.Build, leaving out Revision.
        Dim asm As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim asmt As AssemblyTitleAttribute = CType(asm.GetCustomAttributes(GetType(AssemblyTitleAttribute), False)(0), AssemblyTitleAttribute)
        Dim asmv As Version = asm.GetName().Version
        Me.lblAsmName.Text = asmt.Title & "   v" & asmv.Major & "." & asmv.Minor & "." & asmv.Build
        Dim asmc As AssemblyCopyrightAttribute = CType(asm.GetCustomAttributes(GetType(AssemblyCopyrightAttribute), False)(0), AssemblyCopyrightAttribute)
        Me.lblAsmCopyright.Text = asmc.Copyright
        Dim asmcm As AssemblyCompanyAttribute = CType(asm.GetCustomAttributes(GetType(AssemblyCompanyAttribute), False)(0), AssemblyCompanyAttribute)
        Me.lblAsmCompany.Text = asmcm.Company

        pnlNav2.Visible = False
        Me.pnlNavVMG.Visible = False
        'scale labels to actual screen size (default is 240x294)
        Width240 = Me.tabNav.Width / 240
        Height320 = Me.tabNav.Height / 294
        HeightRatio = Height320 / Width240
        Dim ctrl As Control
        For Each ctrl In Me.tabNav.Controls
            If TypeOf ctrl Is Label Or TypeOf ctrl Is Windows.Forms.Panel Or TypeOf ctrl Is PictureBox Then
                RescaleControl(ctrl)
            End If
        Next
        RescaleControl(Me.lbllHDOP)
        RescaleControl(Me.lblHDOP)
        RescaleControl(Me.lbllHeight)
        RescaleControl(Me.lblHeight)
        RescaleControl(Me.lbllVMG)
        RescaleControl(Me.lblVMG)
        ' The Trip tab also rescales its buttons, while the Quit tab below rescales only labels.
        For Each ctrl In Me.tabTrip.Controls
            If TypeOf ctrl Is Label Or TypeOf ctrl Is Panel Or TypeOf ctrl Is Button Or TypeOf ctrl Is PictureBox Then
                RescaleControl(ctrl)
            End If
        Next
        For Each ctrl In Me.tabQuit.Controls
            If TypeOf ctrl Is Label Then
                RescaleControl(ctrl)
            End If
        Next
        If HeightRatio < 0.9 Then
            Me.lblAsmCopyright.Top = Me.Height * 0.15
        End If
        ' Each icon sits one scale unit above and left of its label; CInt rounds half to even, so
        ' a factor of 1.5 gives 2 and 2.5 gives 2.
        Me.picBattery.Top = Me.lblgBatt.Top - CInt(Height320)
        Me.picBattery.Left = Me.lblgBatt.Left - CInt(Width240)
        Me.picSatelites.Top = Me.lblgSats.Top - CInt(Height320)
        Me.picSatelites.Left = Me.lblgSats.Left - CInt(Width240)
        'do additional scaling for large displays
        If Me.Height >= 640 Then
            ' Forms 640 or more pixels high get larger 21pt values but a smaller 5pt NMEA text;
            ' other forms use 7pt.
            Me.lblXTE.Font = New Drawing.Font("Tahoma", 21, FontStyle.Regular)
            Me.lblTTG.Font = New Drawing.Font("Tahoma", 21, FontStyle.Regular)
            Me.lblVMG.Font = New Drawing.Font("Tahoma", 21, FontStyle.Regular)
            Me.txtNMEA.Font = New Drawing.Font("Tahoma", 5, FontStyle.Regular)
        Else
            Me.txtNMEA.Font = New Drawing.Font("Tahoma", 7, FontStyle.Regular)
        End If
        If Me.Width = 240 Then
        End If
        'init gps/nav/etc
        Call AppInit()
        ' PrefLoad runs after AppInit, so saved settings override the defaults set so far.
        PrefLoad()
        Me.timDisplay.Enabled = True
        'main form begin ready
        Me.ResumeLayout()
        'reset to arrow
        CursorWait(False)
    End Sub

    ''' <summary>
    ''' Only the vertical layout is scaled; Left and Width stay as designed. Height and Top are
    ''' scaled for every control passed in, but a label's font shrinks only when the ratio is below
    ''' 1. The new font is always Tahoma Regular and its size is truncated, e.g. 10pt × 0.748 gives
    ''' 7pt.
    ''' </summary>
    Private Sub RescaleControl(ByVal ctrl As Control)
        If TypeOf ctrl Is Label And HeightRatio < 1 Then
            ctrl.Font = New Drawing.Font("Tahoma", Int(ctrl.Font.Size * HeightRatio), FontStyle.Regular)
        End If
        ctrl.Height = ctrl.Height * HeightRatio
        ctrl.Top = ctrl.Top * HeightRatio
    End Sub

    Private Sub frmNav_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        'cleanup (disconnect, null objects being used, etc)
        Call AppQuit()
        ' If AppQuit leaves NMEA.Connected true, the form stays open.
        If NMEA.Connected Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Defaults are set first and each recognised line of the file then overrides one of them. Keys
    ''' are trimmed and matched case-insensitively, and unknown keys are skipped. Any exception,
    ''' including a missing file or a line with no "=", ends reading and keeps the values set so
    ''' far.
    ''' </summary>
    Private Sub PrefLoad()
        Me.cbPorts.SelectedIndex = Math.Min(1, Me.cbPorts.Items.Count - 1)
        Me.rbUnitsNM.Checked = True
        Me.cbColorBack.SelectedItem = "Black"
        Me.cbColorGpsGood.SelectedItem = "Green"
        Me.cbColorGpsBad.SelectedItem = "Red"
        Me.cbColorTripData.SelectedItem = "Cyan"
        Me.cbColorLabels.SelectedItem = "White"
        Me.cbColorLines.SelectedItem = "White"
        Me.cbColorXTE.SelectedItem = "Red"
        Dim f As StreamReader = Nothing
        Try
            f = New StreamReader(System.Reflection.Assembly.GetExecutingAssembly().Location.Replace(".exe", ".ini"))
            Dim line As String
            Dim spt() As String
            While Not f.EndOfStream
                line = f.ReadLine
                spt = line.Split("="c)
                Select Case LCase(spt(0).Trim)
                    Case "port" 'port
                        ' A port that is gone keeps the default (Mono would select nothing).
                        If Me.cbPorts.Items.Contains(spt(1).Trim) Then
                            Me.cbPorts.SelectedItem = spt(1).Trim
                        End If
                    Case "units" 'units
                        ' Only a value starting with "km" changes the units; anything else leaves
                        ' nautical miles checked.
                        If LCase(spt(1).Trim).StartsWith("km") Then
                            Me.rbUnitsKM.Checked = True
                        End If
                    Case "colorback" 'colorback
                        If spt(1).Trim <> "" Then
                            Me.cbColorBack.SelectedItem = spt(1).Trim
                        End If
                    Case "colorgps" 'colorgps
                        If spt(1).Trim <> "" Then
                            Me.cbColorGpsGood.SelectedItem = spt(1).Trim
                        End If
                    Case "colornogps" 'colornogps
                        If spt(1).Trim <> "" Then
                            Me.cbColorGpsBad.SelectedItem = spt(1).Trim
                        End If
                    Case "colortrip" 'colortrip
                        If spt(1).Trim <> "" Then
                            Me.cbColorTripData.SelectedItem = spt(1).Trim
                        End If
                    Case "colorlabels" 'colorlabels
                        If spt(1).Trim <> "" Then
                            Me.cbColorLabels.SelectedItem = spt(1).Trim
                        End If
                    Case "colorlines" 'colorlines
                        If spt(1).Trim <> "" Then
                            Me.cbColorLines.SelectedItem = spt(1).Trim
                        End If
                    Case "colorxte" 'colorxte
                        If spt(1).Trim <> "" Then
                            Me.cbColorXTE.SelectedItem = spt(1).Trim
                        End If
                End Select

            End While
        Catch ex As Exception
            'ignore if missing or error reading file
        Finally
            If Not f Is Nothing Then f.Close()
        End Try
    End Sub

    Private Sub PrefSave()
        ' The file is rewritten in full with the same keys PrefLoad reads.
        Dim f As StreamWriter = New StreamWriter(System.Reflection.Assembly.GetExecutingAssembly().Location.Replace(".exe", ".ini"))
        f.WriteLine("port=" & Me.cbPorts.SelectedItem)
        ' A Units value below 1.1 is saved as nm/kts, anything else as km/kmh, which PrefLoad
        ' reads back through its "km" prefix test.
        If Units < 1.1 Then
            f.WriteLine("units=nm/kts")
        Else
            f.WriteLine("units=km/kmh")
        End If
        f.WriteLine("colorback=" & Me.cbColorBack.SelectedItem)
        f.WriteLine("colorgps=" & Me.cbColorGpsGood.SelectedItem)
        f.WriteLine("colornogps=" & Me.cbColorGpsBad.SelectedItem)
        f.WriteLine("colortrip=" & Me.cbColorTripData.SelectedItem)
        f.WriteLine("colorlabels=" & Me.cbColorLabels.SelectedItem)
        f.WriteLine("colorlines=" & Me.cbColorLines.SelectedItem)
        f.WriteLine("colorxte=" & Me.cbColorXTE.SelectedItem)
        f.Flush()
        f.Close()
    End Sub

    ''' <summary>
    ''' The button toggles the connection, and focus then moves to tabPanel.
    ''' </summary>
    Private Sub btConnect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btConnect.Click
        If NMEA.Connected Then
            NmeaDisconnect()
        Else
            NmeaConnect()
        End If
        Me.tabPanel.Focus()
    End Sub

    Private Sub timDisplay_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timDisplay.Tick
        ' Static, so the countdown persists across ticks.
        Static iSkipTicks As Integer = 0
        If NMEA.Connected Then
            ' Reading is driven by this timer only when SIMULATE is set.
            If SIMULATE Then
                NmeaRead()
            End If
            TripCalculate()
        End If
        ' Below rate 3 the display refreshes every tick.
        If Me.tbSimRate.Value < 3 Then
            DisplayUpdate()
        ElseIf iSkipTicks <= 0 Then
            DisplayUpdate()
            ' At rate r ≥ 3 the next r^(r-2) ticks are skipped: 3 for r = 3, 16 for r = 4 and 125
            ' for r = 5.
            iSkipTicks = CInt(Math.Pow(Me.tbSimRate.Value, Me.tbSimRate.Value - 2))
        Else
            iSkipTicks -= 1
            ' NMEA.Age grows by one on each skipped tick.
            NMEA.Age += 1
        End If
    End Sub

End Class
