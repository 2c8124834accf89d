Imports System.IO
Imports System.Reflection

' Steps the tests share: the main window as the program creates it, the sample files in stubs/,
' and the form handlers that a click, key or focus change runs.
Module Harness
    Public ReadOnly Stubs As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs"))

    Function MainForm() As frmNav
        Dim f As frmNav = Program.Forms.frmNav
        If Not f.Visible Then f.Show()
        Return f
    End Function

    ' Chooses a source on the NMEA tab and presses Connect; the list holds what was there at the
    ' start, so a source made later is listed first.
    Sub Connect(ByVal sSource As String)
        Dim f As frmNav = MainForm()
        If NMEA.Connected Then NmeaDisconnect()
        If Not f.cbPorts.Items.Contains(sSource) Then f.cbPorts.Items.Add(sSource)
        f.tabPanel.SelectedIndex = 2
        f.cbPorts.SelectedItem = sSource
        f.btConnect.PerformClick()
    End Sub

    ' Loads a trip, as the Trip tab's Open does with the file chosen in its dialog.
    Sub OpenTrip(ByVal sFile As String)
        Trip.FileName = sFile
        TripLoad()
    End Sub

    Sub Handle(ByVal target As Object, ByVal sMethod As String, ByVal ParamArray args() As Object)
        target.GetType().GetMethod(sMethod, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, args)
    End Sub
End Module
