Public Class StartTests
    <Fact>
    Public Sub MainWindowListsSourcesAndShowsAbout()
        Dim f As frmNav = MainForm()
        Dim sources As List(Of String) = f.cbPorts.Items.Cast(Of String)().ToList()
        Assert.StartsWith("/dev/tty", sources(0))
        Assert.Contains("track.nmea", sources)
        Assert.Equal(5, f.tabPanel.TabCount)
        Assert.True(f.timDisplay.Enabled)
        Assert.Equal("drataTix   v1.0.0", f.lblAsmName.Text)
        Assert.Equal("Copyright © drataTix developers", f.lblAsmCopyright.Text)
        Assert.Equal("drataTix developers", f.lblAsmCompany.Text)
        ' The display update asks the device (coredll stand-in) for the battery.
        f.DisplayUpdate()
        Assert.True(f.lblgBatt.Height > 0)
    End Sub

    <Fact>
    Public Sub OnlySourceIsChosen()
        ' A device with one serial port and no recordings on its card.
        Dim f As frmNav = MainForm()
        f.cbPorts.Items.Clear()
        f.cbPorts.Items.Add("/dev/ttyUSB0")
        Try
            Handle(f, "PrefLoad")
            Assert.Equal("/dev/ttyUSB0", NMEA.Source)
        Finally
            f.Close()
        End Try
    End Sub
End Class
