<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmWaypoint
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWaypoint))
        Me.btOK = New System.Windows.Forms.Button
        Me.lblAddWaypoint = New System.Windows.Forms.Label
        Me.txtGroup = New System.Windows.Forms.TextBox
        Me.lblGroup = New System.Windows.Forms.Label
        Me.lblChart = New System.Windows.Forms.Label
        Me.txtChart = New System.Windows.Forms.TextBox
        Me.lblNr = New System.Windows.Forms.Label
        Me.txtNr = New System.Windows.Forms.TextBox
        Me.lblDescription = New System.Windows.Forms.Label
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.lblLatitude = New System.Windows.Forms.Label
        Me.txtLatDeg = New System.Windows.Forms.TextBox
        Me.lblLatDeg = New System.Windows.Forms.Label
        Me.lblLatMin = New System.Windows.Forms.Label
        Me.txtLatMin = New System.Windows.Forms.TextBox
        Me.txtLonMin = New System.Windows.Forms.TextBox
        Me.txtLonDeg = New System.Windows.Forms.TextBox
        Me.lblLongitude = New System.Windows.Forms.Label
        Me.lblLonDeg = New System.Windows.Forms.Label
        Me.lblLonMin = New System.Windows.Forms.Label
        Me.MainMenu = New System.Windows.Forms.MainMenu
        Me.InputPanel = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.pnlLat = New System.Windows.Forms.Panel
        Me.rbSouth = New System.Windows.Forms.RadioButton
        Me.rbNorth = New System.Windows.Forms.RadioButton
        Me.pnlLon = New System.Windows.Forms.Panel
        Me.rbWest = New System.Windows.Forms.RadioButton
        Me.rbEast = New System.Windows.Forms.RadioButton
        Me.pnlLat.SuspendLayout()
        Me.pnlLon.SuspendLayout()
        Me.SuspendLayout()
        '
        'btOK
        '
        Me.btOK.Location = New System.Drawing.Point(210, 0)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(30, 24)
        Me.btOK.TabIndex = 0
        Me.btOK.TabStop = False
        Me.btOK.Text = "OK"
        '
        'lblAddWaypoint
        '
        Me.lblAddWaypoint.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblAddWaypoint.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblAddWaypoint.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblAddWaypoint.Location = New System.Drawing.Point(0, 0)
        Me.lblAddWaypoint.Name = "lblAddWaypoint"
        Me.lblAddWaypoint.Size = New System.Drawing.Size(210, 24)
        Me.lblAddWaypoint.Text = "Add Waypoint"
        Me.lblAddWaypoint.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtGroup
        '
        Me.txtGroup.Location = New System.Drawing.Point(3, 49)
        Me.txtGroup.MaxLength = 5
        Me.txtGroup.Name = "txtGroup"
        Me.txtGroup.Size = New System.Drawing.Size(70, 21)
        Me.txtGroup.TabIndex = 1
        Me.txtGroup.WordWrap = False
        '
        'lblGroup
        '
        Me.lblGroup.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblGroup.Location = New System.Drawing.Point(3, 33)
        Me.lblGroup.Name = "lblGroup"
        Me.lblGroup.Size = New System.Drawing.Size(70, 16)
        Me.lblGroup.Text = "Group"
        '
        'lblChart
        '
        Me.lblChart.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblChart.Location = New System.Drawing.Point(90, 33)
        Me.lblChart.Name = "lblChart"
        Me.lblChart.Size = New System.Drawing.Size(70, 16)
        Me.lblChart.Text = "Chart"
        '
        'txtChart
        '
        Me.txtChart.Location = New System.Drawing.Point(90, 49)
        Me.txtChart.MaxLength = 6
        Me.txtChart.Name = "txtChart"
        Me.txtChart.Size = New System.Drawing.Size(80, 21)
        Me.txtChart.TabIndex = 2
        Me.txtChart.WordWrap = False
        '
        'lblNr
        '
        Me.lblNr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblNr.Location = New System.Drawing.Point(188, 33)
        Me.lblNr.Name = "lblNr"
        Me.lblNr.Size = New System.Drawing.Size(54, 16)
        Me.lblNr.Text = "Number"
        '
        'txtNr
        '
        Me.txtNr.Location = New System.Drawing.Point(188, 49)
        Me.txtNr.MaxLength = 3
        Me.txtNr.Name = "txtNr"
        Me.txtNr.Size = New System.Drawing.Size(46, 21)
        Me.txtNr.TabIndex = 3
        Me.txtNr.WordWrap = False
        '
        'lblDescription
        '
        Me.lblDescription.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblDescription.Location = New System.Drawing.Point(3, 87)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(80, 16)
        Me.lblDescription.Text = "Description"
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(3, 103)
        Me.txtDescription.MaxLength = 40
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(231, 21)
        Me.txtDescription.TabIndex = 4
        Me.txtDescription.WordWrap = False
        '
        'lblLatitude
        '
        Me.lblLatitude.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblLatitude.Location = New System.Drawing.Point(3, 139)
        Me.lblLatitude.Name = "lblLatitude"
        Me.lblLatitude.Size = New System.Drawing.Size(80, 16)
        Me.lblLatitude.Text = "Latitude"
        '
        'txtLatDeg
        '
        Me.txtLatDeg.Location = New System.Drawing.Point(34, 163)
        Me.txtLatDeg.MaxLength = 2
        Me.txtLatDeg.Name = "txtLatDeg"
        Me.txtLatDeg.Size = New System.Drawing.Size(20, 21)
        Me.txtLatDeg.TabIndex = 6
        Me.txtLatDeg.WordWrap = False
        '
        'lblLatDeg
        '
        Me.lblLatDeg.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblLatDeg.Location = New System.Drawing.Point(53, 163)
        Me.lblLatDeg.Name = "lblLatDeg"
        Me.lblLatDeg.Size = New System.Drawing.Size(10, 16)
        Me.lblLatDeg.Text = "°"
        '
        'lblLatMin
        '
        Me.lblLatMin.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblLatMin.Location = New System.Drawing.Point(106, 163)
        Me.lblLatMin.Name = "lblLatMin"
        Me.lblLatMin.Size = New System.Drawing.Size(10, 16)
        Me.lblLatMin.Text = "'"
        '
        'txtLatMin
        '
        Me.txtLatMin.Location = New System.Drawing.Point(62, 163)
        Me.txtLatMin.MaxLength = 6
        Me.txtLatMin.Name = "txtLatMin"
        Me.txtLatMin.Size = New System.Drawing.Size(45, 21)
        Me.txtLatMin.TabIndex = 7
        Me.txtLatMin.WordWrap = False
        '
        'txtLonMin
        '
        Me.txtLonMin.Location = New System.Drawing.Point(192, 163)
        Me.txtLonMin.MaxLength = 6
        Me.txtLonMin.Name = "txtLonMin"
        Me.txtLonMin.Size = New System.Drawing.Size(45, 21)
        Me.txtLonMin.TabIndex = 10
        Me.txtLonMin.WordWrap = False
        '
        'txtLonDeg
        '
        Me.txtLonDeg.Location = New System.Drawing.Point(157, 163)
        Me.txtLonDeg.MaxLength = 3
        Me.txtLonDeg.Name = "txtLonDeg"
        Me.txtLonDeg.Size = New System.Drawing.Size(27, 21)
        Me.txtLonDeg.TabIndex = 9
        Me.txtLonDeg.WordWrap = False
        '
        'lblLongitude
        '
        Me.lblLongitude.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblLongitude.Location = New System.Drawing.Point(124, 139)
        Me.lblLongitude.Name = "lblLongitude"
        Me.lblLongitude.Size = New System.Drawing.Size(80, 16)
        Me.lblLongitude.Text = "Longitude"
        '
        'lblLonDeg
        '
        Me.lblLonDeg.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblLonDeg.Location = New System.Drawing.Point(183, 163)
        Me.lblLonDeg.Name = "lblLonDeg"
        Me.lblLonDeg.Size = New System.Drawing.Size(10, 16)
        Me.lblLonDeg.Text = "°"
        '
        'lblLonMin
        '
        Me.lblLonMin.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblLonMin.Location = New System.Drawing.Point(236, 163)
        Me.lblLonMin.Name = "lblLonMin"
        Me.lblLonMin.Size = New System.Drawing.Size(10, 16)
        Me.lblLonMin.Text = "'"
        '
        'pnlLat
        '
        Me.pnlLat.Controls.Add(Me.rbSouth)
        Me.pnlLat.Controls.Add(Me.rbNorth)
        Me.pnlLat.Location = New System.Drawing.Point(3, 154)
        Me.pnlLat.Name = "pnlLat"
        Me.pnlLat.Size = New System.Drawing.Size(30, 38)
        '
        'rbSouth
        '
        Me.rbSouth.Location = New System.Drawing.Point(0, 18)
        Me.rbSouth.Name = "rbSouth"
        Me.rbSouth.Size = New System.Drawing.Size(31, 20)
        Me.rbSouth.TabIndex = 5
        Me.rbSouth.Text = "S"
        '
        'rbNorth
        '
        Me.rbNorth.Checked = True
        Me.rbNorth.Location = New System.Drawing.Point(0, 0)
        Me.rbNorth.Name = "rbNorth"
        Me.rbNorth.Size = New System.Drawing.Size(31, 20)
        Me.rbNorth.TabIndex = 5
        Me.rbNorth.Text = "N"
        '
        'pnlLon
        '
        Me.pnlLon.Controls.Add(Me.rbWest)
        Me.pnlLon.Controls.Add(Me.rbEast)
        Me.pnlLon.Location = New System.Drawing.Point(124, 154)
        Me.pnlLon.Name = "pnlLon"
        Me.pnlLon.Size = New System.Drawing.Size(33, 39)
        '
        'rbWest
        '
        Me.rbWest.Location = New System.Drawing.Point(0, 18)
        Me.rbWest.Name = "rbWest"
        Me.rbWest.Size = New System.Drawing.Size(32, 20)
        Me.rbWest.TabIndex = 8
        Me.rbWest.Text = "W"
        '
        'rbEast
        '
        Me.rbEast.Checked = True
        Me.rbEast.Location = New System.Drawing.Point(0, 0)
        Me.rbEast.Name = "rbEast"
        Me.rbEast.Size = New System.Drawing.Size(32, 20)
        Me.rbEast.TabIndex = 8
        Me.rbEast.Text = "E"
        '
        'frmWaypoint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(240, 294)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtLonDeg)
        Me.Controls.Add(Me.pnlLon)
        Me.Controls.Add(Me.txtLonMin)
        Me.Controls.Add(Me.lblLongitude)
        Me.Controls.Add(Me.lblLonDeg)
        Me.Controls.Add(Me.lblLonMin)
        Me.Controls.Add(Me.txtLatMin)
        Me.Controls.Add(Me.txtLatDeg)
        Me.Controls.Add(Me.lblLatitude)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.lblNr)
        Me.Controls.Add(Me.txtNr)
        Me.Controls.Add(Me.lblChart)
        Me.Controls.Add(Me.txtChart)
        Me.Controls.Add(Me.lblGroup)
        Me.Controls.Add(Me.txtGroup)
        Me.Controls.Add(Me.lblAddWaypoint)
        Me.Controls.Add(Me.btOK)
        Me.Controls.Add(Me.lblLatDeg)
        Me.Controls.Add(Me.lblLatMin)
        Me.Controls.Add(Me.pnlLat)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Menu = Me.MainMenu
        Me.MinimizeBox = False
        Me.Name = "frmWaypoint"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlLat.ResumeLayout(False)
        Me.pnlLon.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btOK As System.Windows.Forms.Button
    Friend WithEvents lblAddWaypoint As System.Windows.Forms.Label
    Friend WithEvents txtGroup As System.Windows.Forms.TextBox
    Friend WithEvents lblGroup As System.Windows.Forms.Label
    Friend WithEvents lblChart As System.Windows.Forms.Label
    Friend WithEvents txtChart As System.Windows.Forms.TextBox
    Friend WithEvents lblNr As System.Windows.Forms.Label
    Friend WithEvents txtNr As System.Windows.Forms.TextBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents lblLatitude As System.Windows.Forms.Label
    Friend WithEvents txtLatDeg As System.Windows.Forms.TextBox
    Friend WithEvents lblLatDeg As System.Windows.Forms.Label
    Friend WithEvents lblLatMin As System.Windows.Forms.Label
    Friend WithEvents txtLatMin As System.Windows.Forms.TextBox
    Friend WithEvents txtLonMin As System.Windows.Forms.TextBox
    Friend WithEvents txtLonDeg As System.Windows.Forms.TextBox
    Friend WithEvents lblLongitude As System.Windows.Forms.Label
    Friend WithEvents lblLonDeg As System.Windows.Forms.Label
    Friend WithEvents lblLonMin As System.Windows.Forms.Label
    Friend WithEvents MainMenu As System.Windows.Forms.MainMenu
    Friend WithEvents InputPanel As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents pnlLat As System.Windows.Forms.Panel
    Friend WithEvents rbSouth As System.Windows.Forms.RadioButton
    Friend WithEvents rbNorth As System.Windows.Forms.RadioButton
    Friend WithEvents pnlLon As System.Windows.Forms.Panel
    Friend WithEvents rbWest As System.Windows.Forms.RadioButton
    Friend WithEvents rbEast As System.Windows.Forms.RadioButton
End Class
