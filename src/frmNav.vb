' Designer half of a Windows Forms window whose controls are spread over tab pages. Every control
' is declared as a WithEvents field, so methods elsewhere in the partial class can attach to its
' events with Handles clauses. The constructor's only step is InitializeComponent, and Dispose
' releases the components container before the base form cleans up. Four Single fields hold
' resolution values that other code in the class shares.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNav
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The constructor does nothing except call InitializeComponent, so code that needs the control
    ''' fields must run after this call returns.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False, the call comes from the finalizer and other managed objects
        ' must not be touched. The Nothing check keeps Dispose from failing when no container was
        ' ever assigned.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both the disposing and finalizer paths, so the form's own
        ' resources are released either way.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' With WithEvents, assigning a new object to one of these fields moves the Handles-bound
    ''' handlers from the old object to the new one. Setting a field to Nothing detaches them.
    ''' </summary>
    Friend WithEvents tabPanel As System.Windows.Forms.TabControl
    Friend WithEvents tabNav As System.Windows.Forms.TabPage
    Friend WithEvents tabTrip As System.Windows.Forms.TabPage
    Friend WithEvents tabNMEA As System.Windows.Forms.TabPage
    Friend WithEvents cbPorts As System.Windows.Forms.ComboBox
    Friend WithEvents txtNMEA As System.Windows.Forms.TextBox
    Friend WithEvents btConnect As System.Windows.Forms.Button
    Friend WithEvents lblWaypoint As System.Windows.Forms.Label
    Friend WithEvents lblCTS As System.Windows.Forms.Label
    Friend WithEvents lblSOG As System.Windows.Forms.Label
    Friend WithEvents lblCOG As System.Windows.Forms.Label
    Friend WithEvents lblDTG As System.Windows.Forms.Label
    Friend WithEvents picBattery As System.Windows.Forms.PictureBox
    Friend WithEvents lblXTE As System.Windows.Forms.Label
    Friend WithEvents lblLat As System.Windows.Forms.Label
    Friend WithEvents lblLon As System.Windows.Forms.Label
    Friend WithEvents lblTTG As System.Windows.Forms.Label
    Friend WithEvents lblgXTE As System.Windows.Forms.Label
    Friend WithEvents tabQuit As System.Windows.Forms.TabPage
    Friend WithEvents btTripReset As System.Windows.Forms.Button
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler can update these labels
    ''' directly without marshalling through Invoke.
    ''' </summary>
    Friend WithEvents timDisplay As System.Windows.Forms.Timer
    Friend WithEvents lblTripFile As System.Windows.Forms.Label
    Friend WithEvents btTripOpen As System.Windows.Forms.Button
    Friend WithEvents lblgBatt As System.Windows.Forms.Label
    Friend WithEvents lblgSats As System.Windows.Forms.Label
    Friend WithEvents btTripReverse As System.Windows.Forms.Button
    Friend WithEvents btTripEdit As System.Windows.Forms.Button
    Friend WithEvents lblTripStartDate As System.Windows.Forms.Label
    Friend WithEvents lblTripTotalMiles As System.Windows.Forms.Label
    Friend WithEvents lblTripStartTime As System.Windows.Forms.Label
    Friend WithEvents lblTripArrTime As System.Windows.Forms.Label
    Friend WithEvents lblTripArrDate As System.Windows.Forms.Label
    Friend WithEvents lblTripTimeToGo As System.Windows.Forms.Label
    Friend WithEvents lblTripMilesToGo As System.Windows.Forms.Label
    Friend WithEvents lblTripTimeDone As System.Windows.Forms.Label
    Friend WithEvents lblTripMilesDone As System.Windows.Forms.Label
    Friend WithEvents picTrip As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' A TrackBar keeps its Value between its Minimum and Maximum. Setting Value outside that range
    ''' throws an ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents tbSimRate As System.Windows.Forms.TrackBar
    Friend WithEvents lblAsmName As System.Windows.Forms.Label
    Friend WithEvents lblAsmCopyright As System.Windows.Forms.Label
    Friend WithEvents lblAsmCompany As System.Windows.Forms.Label
    Friend WithEvents pnlNav2 As System.Windows.Forms.Panel
    Friend WithEvents lbllHeight As System.Windows.Forms.Label
    Friend WithEvents lblHDOP As System.Windows.Forms.Label
    Friend WithEvents lblHeight As System.Windows.Forms.Label
    Friend WithEvents pnlNavVMG As System.Windows.Forms.Panel
    Friend WithEvents lblVMG As System.Windows.Forms.Label
    Friend WithEvents lbllVMG As System.Windows.Forms.Label
    Friend WithEvents lbllHDOP As System.Windows.Forms.Label
    Friend WithEvents lblgXTEbarHor As System.Windows.Forms.Label
    Friend WithEvents lblgXTEbarVert As System.Windows.Forms.Label
    Friend WithEvents lbllDTG As System.Windows.Forms.Label
    Friend WithEvents lbllCTS As System.Windows.Forms.Label
    Friend WithEvents lbllSOG As System.Windows.Forms.Label
    Friend WithEvents lbllXTE As System.Windows.Forms.Label
    Friend WithEvents lbllTTG As System.Windows.Forms.Label
    Friend WithEvents lbllCOG As System.Windows.Forms.Label
    Friend WithEvents line1top As System.Windows.Forms.Label
    Friend WithEvents lbllTripStartTime As System.Windows.Forms.Label
    Friend WithEvents lbllTripStartDate As System.Windows.Forms.Label
    Friend WithEvents lbllTripTotalMiles As System.Windows.Forms.Label
    Friend WithEvents lbllTripTimeDone As System.Windows.Forms.Label
    Friend WithEvents lbllTripMilesDone As System.Windows.Forms.Label
    Friend WithEvents lbllTripMilesToGo As System.Windows.Forms.Label
    Friend WithEvents lbllTripArrTime As System.Windows.Forms.Label
    Friend WithEvents lbllTripArrDate As System.Windows.Forms.Label
    Friend WithEvents line2mid As System.Windows.Forms.Label
    Friend WithEvents lbllTripTimeToGo As System.Windows.Forms.Label
    Friend WithEvents tabPref As System.Windows.Forms.TabPage
    Friend WithEvents picSatelites As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' When two radio buttons share a parent container, checking one automatically clears the
    ''' other.
    ''' </summary>
    Friend WithEvents rbUnitsKM As System.Windows.Forms.RadioButton
    Friend WithEvents rbUnitsNM As System.Windows.Forms.RadioButton
    Friend WithEvents cbColorBack As System.Windows.Forms.ComboBox
    Friend WithEvents lbllColorBack As System.Windows.Forms.Label
    Friend WithEvents lbllColors As System.Windows.Forms.Label
    Friend WithEvents cbColorGpsBad As System.Windows.Forms.ComboBox
    Friend WithEvents lbllColorGpsBad As System.Windows.Forms.Label
    Friend WithEvents cbColorGpsGood As System.Windows.Forms.ComboBox
    Friend WithEvents lbllColorGpsGood As System.Windows.Forms.Label
    Friend WithEvents cbColorLabels As System.Windows.Forms.ComboBox
    Friend WithEvents lbllColorLabels As System.Windows.Forms.Label
    Friend WithEvents cbColorTripData As System.Windows.Forms.ComboBox
    Friend WithEvents lbllColorTripData As System.Windows.Forms.Label
    Friend WithEvents cbColorXTE As System.Windows.Forms.ComboBox
    Friend WithEvents lbllColorXTE As System.Windows.Forms.Label
    Friend WithEvents cbColorLines As System.Windows.Forms.ComboBox
    Friend WithEvents lbllColorLines As System.Windows.Forms.Label

#Region "Resolution Dependent Declarations"
    ''' <summary>
    ''' Dim at class level makes these fields Private. With no initializer they start at 0. A Single
    ''' division by a field that is still 0 yields Infinity or NaN instead of raising an exception.
    ''' </summary>
    Dim Width240 As Single
    Dim Height320 As Single
    Dim HeightRatio As Single
    Dim Units As Single

#End Region

End Class
