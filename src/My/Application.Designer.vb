Namespace My

    Partial Friend Class MyApplication

        ' The main window is the default instance, which frmTrip also writes to.
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.drataTix.frmNav
        End Sub
    End Class

End Namespace
