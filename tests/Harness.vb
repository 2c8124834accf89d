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

    ' Does what a user does on the modal dialog that a step opens: on the dialog's own message
    ' loop, from another thread.
    Sub OnDialog(ByVal stepOpening As Action, ByVal user As Action(Of Form))
        Dim before As List(Of Form) = Application.OpenForms.Cast(Of Form)().ToList()
        Dim answer As New Threading.Thread(Sub()
                                               For i As Integer = 1 To 100
                                                   Threading.Thread.Sleep(100)
                                                   Dim dialog As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(d) Not before.Contains(d))
                                                   If dialog IsNot Nothing Then
                                                       dialog.Invoke(Sub() user(dialog))
                                                       Exit For
                                                   End If
                                               Next
                                           End Sub)
        answer.Start()
        stepOpening()
        answer.Join()
    End Sub

    Sub Handle(ByVal target As Object, ByVal sMethod As String, ByVal ParamArray args() As Object)
        target.GetType().GetMethod(sMethod, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, args)
    End Sub
End Module
