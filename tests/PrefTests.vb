' Sets units, background colour and GPS source on the main window, quits through the last tab, and
' checks that a new main window reads them back. The quit question is answered by xdotool pressing
' Return from another thread, and the settings file beside the assembly is deleted afterwards,
' with units set back to nautical miles for the other tests.
Imports System.IO

Public Class PrefTests
    <Fact>
    Public Sub UnitsAndColoursAreSavedOnQuitAndReadAtStart()
        Dim f As frmNav = MainForm()
        AppInit()
        f.rbUnitsKM.Checked = True
        f.cbColorBack.SelectedItem = "Dark Blue"
        Assert.Equal("DTG (km)", f.lbllDTG.Text)
        Assert.Equal(Color.DarkBlue, f.tabNav.BackColor)
        Trip.CurWpDTG = 10
        f.DisplayUpdate()
        ' In km 10 nautical miles show as 10 × 1.852 = 18.52.
        Assert.Equal("18.52", f.lblDTG.Text)
        ' A GPS that is gone at the next start.
        f.cbPorts.Items.Add("/dev/ttyUSB9")
        f.cbPorts.SelectedItem = "/dev/ttyUSB9"

        ' Quit answers its question with the default button, Yes.
        Dim answer As New Threading.Thread(Sub()
                                               ' Presses Return every half second, up to 20 times,
                                               ' stopping once the window is disposed.
                                               For i As Integer = 1 To 20
                                                   Threading.Thread.Sleep(500)
                                                   If f.IsDisposed Then Exit For
                                                   Process.Start("xdotool", "key Return").WaitForExit()
                                               Next
                                           End Sub)
        answer.Start()
        Try
            ' Selecting tab 4 quits, and the question it asks blocks here until the thread answers
            ' it.
            f.tabPanel.SelectedIndex = 4
            answer.Join()
            Assert.True(f.IsDisposed)

            f = MainForm()
            Assert.True(f.rbUnitsKM.Checked)
            Assert.Equal("Dark Blue", f.cbColorBack.SelectedItem)
            Assert.Equal(1, f.cbPorts.SelectedIndex)
        Finally
            ' The settings live in the assembly's path with the extension .ini.
            File.Delete(Path.ChangeExtension(GetType(frmNav).Assembly.Location, ".ini"))
            MainForm().rbUnitsNM.Checked = True
        End Try
    End Sub
End Class
