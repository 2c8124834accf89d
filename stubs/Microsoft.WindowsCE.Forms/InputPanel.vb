' Stand-in for Microsoft.WindowsCE.Forms.InputPanel, the soft keyboard of the Windows Mobile
' device. A desktop has a real keyboard, so the panel only keeps whether it is shown.
Namespace Microsoft.WindowsCE.Forms

    Public Class InputPanel
        Inherits System.ComponentModel.Component

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub

        Public Property Enabled As Boolean
    End Class

End Namespace
