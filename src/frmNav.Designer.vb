Partial Class frmNav
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNav))
        Me.tabPanel = New System.Windows.Forms.TabControl
        Me.tabNav = New System.Windows.Forms.TabPage
        Me.lblgBatt = New System.Windows.Forms.Label
        Me.lblgXTE = New System.Windows.Forms.Label
        Me.line1top = New System.Windows.Forms.Label
        Me.pnlNavVMG = New System.Windows.Forms.Panel
        Me.lblVMG = New System.Windows.Forms.Label
        Me.lbllVMG = New System.Windows.Forms.Label
        Me.lbllTTG = New System.Windows.Forms.Label
        Me.lbllCOG = New System.Windows.Forms.Label
        Me.lbllSOG = New System.Windows.Forms.Label
        Me.lbllXTE = New System.Windows.Forms.Label
        Me.lbllDTG = New System.Windows.Forms.Label
        Me.lbllCTS = New System.Windows.Forms.Label
        Me.lblgXTEbarVert = New System.Windows.Forms.Label
        Me.lblgXTEbarHor = New System.Windows.Forms.Label
        Me.pnlNav2 = New System.Windows.Forms.Panel
        Me.lbllHDOP = New System.Windows.Forms.Label
        Me.lblHeight = New System.Windows.Forms.Label
        Me.lblHDOP = New System.Windows.Forms.Label
        Me.lbllHeight = New System.Windows.Forms.Label
        Me.lblgSats = New System.Windows.Forms.Label
        Me.lblLon = New System.Windows.Forms.Label
        Me.lblTTG = New System.Windows.Forms.Label
        Me.lblLat = New System.Windows.Forms.Label
        Me.lblXTE = New System.Windows.Forms.Label
        Me.lblSOG = New System.Windows.Forms.Label
        Me.lblCOG = New System.Windows.Forms.Label
        Me.lblDTG = New System.Windows.Forms.Label
        Me.lblCTS = New System.Windows.Forms.Label
        Me.lblWaypoint = New System.Windows.Forms.Label
        Me.picBattery = New System.Windows.Forms.PictureBox
        Me.picSatelites = New System.Windows.Forms.PictureBox
        Me.tabTrip = New System.Windows.Forms.TabPage
        Me.lbllTripTimeToGo = New System.Windows.Forms.Label
        Me.lbllTripMilesToGo = New System.Windows.Forms.Label
        Me.lbllTripArrTime = New System.Windows.Forms.Label
        Me.lbllTripArrDate = New System.Windows.Forms.Label
        Me.line2mid = New System.Windows.Forms.Label
        Me.lbllTripTimeDone = New System.Windows.Forms.Label
        Me.lbllTripMilesDone = New System.Windows.Forms.Label
        Me.lbllTripStartTime = New System.Windows.Forms.Label
        Me.lbllTripStartDate = New System.Windows.Forms.Label
        Me.lbllTripTotalMiles = New System.Windows.Forms.Label
        Me.lblTripTimeToGo = New System.Windows.Forms.Label
        Me.lblTripMilesToGo = New System.Windows.Forms.Label
        Me.lblTripTimeDone = New System.Windows.Forms.Label
        Me.lblTripMilesDone = New System.Windows.Forms.Label
        Me.lblTripArrTime = New System.Windows.Forms.Label
        Me.lblTripArrDate = New System.Windows.Forms.Label
        Me.lblTripStartTime = New System.Windows.Forms.Label
        Me.lblTripStartDate = New System.Windows.Forms.Label
        Me.lblTripTotalMiles = New System.Windows.Forms.Label
        Me.btTripEdit = New System.Windows.Forms.Button
        Me.btTripReverse = New System.Windows.Forms.Button
        Me.lblTripFile = New System.Windows.Forms.Label
        Me.btTripOpen = New System.Windows.Forms.Button
        Me.btTripReset = New System.Windows.Forms.Button
        Me.picTrip = New System.Windows.Forms.PictureBox
        Me.tabNMEA = New System.Windows.Forms.TabPage
        Me.tbSimRate = New System.Windows.Forms.TrackBar
        Me.txtNMEA = New System.Windows.Forms.TextBox
        Me.btConnect = New System.Windows.Forms.Button
        Me.cbPorts = New System.Windows.Forms.ComboBox
        Me.tabPref = New System.Windows.Forms.TabPage
        Me.cbColorXTE = New System.Windows.Forms.ComboBox
        Me.lbllColorXTE = New System.Windows.Forms.Label
        Me.cbColorLines = New System.Windows.Forms.ComboBox
        Me.lbllColorLines = New System.Windows.Forms.Label
        Me.cbColorLabels = New System.Windows.Forms.ComboBox
        Me.lbllColorLabels = New System.Windows.Forms.Label
        Me.cbColorTripData = New System.Windows.Forms.ComboBox
        Me.lbllColorTripData = New System.Windows.Forms.Label
        Me.cbColorGpsBad = New System.Windows.Forms.ComboBox
        Me.lbllColorGpsBad = New System.Windows.Forms.Label
        Me.cbColorGpsGood = New System.Windows.Forms.ComboBox
        Me.lbllColorGpsGood = New System.Windows.Forms.Label
        Me.lbllColors = New System.Windows.Forms.Label
        Me.cbColorBack = New System.Windows.Forms.ComboBox
        Me.lbllColorBack = New System.Windows.Forms.Label
        Me.rbUnitsKM = New System.Windows.Forms.RadioButton
        Me.rbUnitsNM = New System.Windows.Forms.RadioButton
        Me.tabQuit = New System.Windows.Forms.TabPage
        Me.lblAsmCompany = New System.Windows.Forms.Label
        Me.lblAsmCopyright = New System.Windows.Forms.Label
        Me.lblAsmName = New System.Windows.Forms.Label
        Me.timDisplay = New System.Windows.Forms.Timer
        Me.tabPanel.SuspendLayout()
        Me.tabNav.SuspendLayout()
        Me.pnlNavVMG.SuspendLayout()
        Me.pnlNav2.SuspendLayout()
        Me.tabTrip.SuspendLayout()
        Me.tabNMEA.SuspendLayout()
        Me.tabPref.SuspendLayout()
        Me.tabQuit.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabPanel
        '
        Me.tabPanel.Controls.Add(Me.tabNav)
        Me.tabPanel.Controls.Add(Me.tabTrip)
        Me.tabPanel.Controls.Add(Me.tabNMEA)
        Me.tabPanel.Controls.Add(Me.tabPref)
        Me.tabPanel.Controls.Add(Me.tabQuit)
        Me.tabPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabPanel.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.tabPanel.Location = New System.Drawing.Point(0, 0)
        Me.tabPanel.Name = "tabPanel"
        Me.tabPanel.SelectedIndex = 0
        Me.tabPanel.Size = New System.Drawing.Size(240, 320)
        Me.tabPanel.TabIndex = 0
        '
        'tabNav
        '
        Me.tabNav.BackColor = System.Drawing.Color.Black
        Me.tabNav.Controls.Add(Me.lblgBatt)
        Me.tabNav.Controls.Add(Me.lblgXTE)
        Me.tabNav.Controls.Add(Me.line1top)
        Me.tabNav.Controls.Add(Me.pnlNavVMG)
        Me.tabNav.Controls.Add(Me.lbllTTG)
        Me.tabNav.Controls.Add(Me.lbllCOG)
        Me.tabNav.Controls.Add(Me.lbllSOG)
        Me.tabNav.Controls.Add(Me.lbllXTE)
        Me.tabNav.Controls.Add(Me.lbllDTG)
        Me.tabNav.Controls.Add(Me.lbllCTS)
        Me.tabNav.Controls.Add(Me.lblgXTEbarVert)
        Me.tabNav.Controls.Add(Me.lblgXTEbarHor)
        Me.tabNav.Controls.Add(Me.pnlNav2)
        Me.tabNav.Controls.Add(Me.lblgSats)
        Me.tabNav.Controls.Add(Me.lblLon)
        Me.tabNav.Controls.Add(Me.lblTTG)
        Me.tabNav.Controls.Add(Me.lblLat)
        Me.tabNav.Controls.Add(Me.lblXTE)
        Me.tabNav.Controls.Add(Me.lblSOG)
        Me.tabNav.Controls.Add(Me.lblCOG)
        Me.tabNav.Controls.Add(Me.lblDTG)
        Me.tabNav.Controls.Add(Me.lblCTS)
        Me.tabNav.Controls.Add(Me.lblWaypoint)
        Me.tabNav.Controls.Add(Me.picBattery)
        Me.tabNav.Controls.Add(Me.picSatelites)
        Me.tabNav.Location = New System.Drawing.Point(0, 0)
        Me.tabNav.Name = "tabNav"
        Me.tabNav.Size = New System.Drawing.Size(240, 293)
        Me.tabNav.Text = "Nav"
        '
        'lblgBatt
        '
        Me.lblgBatt.BackColor = System.Drawing.Color.Lime
        Me.lblgBatt.Location = New System.Drawing.Point(1, 210)
        Me.lblgBatt.Name = "lblgBatt"
        Me.lblgBatt.Size = New System.Drawing.Size(4, 80)
        '
        'lblgXTE
        '
        Me.lblgXTE.BackColor = System.Drawing.Color.Red
        Me.lblgXTE.Location = New System.Drawing.Point(90, 140)
        Me.lblgXTE.Name = "lblgXTE"
        Me.lblgXTE.Size = New System.Drawing.Size(29, 10)
        '
        'line1top
        '
        Me.line1top.BackColor = System.Drawing.Color.White
        Me.line1top.ForeColor = System.Drawing.Color.White
        Me.line1top.Location = New System.Drawing.Point(0, 40)
        Me.line1top.Name = "line1top"
        Me.line1top.Size = New System.Drawing.Size(240, 1)
        '
        'pnlNavVMG
        '
        Me.pnlNavVMG.BackColor = System.Drawing.Color.Black
        Me.pnlNavVMG.Controls.Add(Me.lblVMG)
        Me.pnlNavVMG.Controls.Add(Me.lbllVMG)
        Me.pnlNavVMG.Location = New System.Drawing.Point(122, 95)
        Me.pnlNavVMG.Name = "pnlNavVMG"
        Me.pnlNavVMG.Size = New System.Drawing.Size(115, 44)
        '
        'lblVMG
        '
        Me.lblVMG.Font = New System.Drawing.Font("Tahoma", 22.0!, System.Drawing.FontStyle.Regular)
        Me.lblVMG.ForeColor = System.Drawing.Color.Cyan
        Me.lblVMG.Location = New System.Drawing.Point(0, 13)
        Me.lblVMG.Name = "lblVMG"
        Me.lblVMG.Size = New System.Drawing.Size(90, 29)
        Me.lblVMG.Text = "0.0"
        Me.lblVMG.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbllVMG
        '
        Me.lbllVMG.ForeColor = System.Drawing.Color.White
        Me.lbllVMG.Location = New System.Drawing.Point(21, 0)
        Me.lbllVMG.Name = "lbllVMG"
        Me.lbllVMG.Size = New System.Drawing.Size(90, 14)
        Me.lbllVMG.Text = "VMG (kts)"
        '
        'lbllTTG
        '
        Me.lbllTTG.ForeColor = System.Drawing.Color.White
        Me.lbllTTG.Location = New System.Drawing.Point(135, 95)
        Me.lbllTTG.Name = "lbllTTG"
        Me.lbllTTG.Size = New System.Drawing.Size(80, 14)
        Me.lbllTTG.Text = "TTG (h:m:s)"
        '
        'lbllCOG
        '
        Me.lbllCOG.ForeColor = System.Drawing.Color.White
        Me.lbllCOG.Location = New System.Drawing.Point(12, 151)
        Me.lbllCOG.Name = "lbllCOG"
        Me.lbllCOG.Size = New System.Drawing.Size(100, 14)
        Me.lbllCOG.Text = "COG (°)"
        '
        'lbllSOG
        '
        Me.lbllSOG.ForeColor = System.Drawing.Color.White
        Me.lbllSOG.Location = New System.Drawing.Point(144, 151)
        Me.lbllSOG.Name = "lbllSOG"
        Me.lbllSOG.Size = New System.Drawing.Size(90, 14)
        Me.lbllSOG.Text = "SOG (kts)"
        '
        'lbllXTE
        '
        Me.lbllXTE.ForeColor = System.Drawing.Color.White
        Me.lbllXTE.Location = New System.Drawing.Point(12, 95)
        Me.lbllXTE.Name = "lbllXTE"
        Me.lbllXTE.Size = New System.Drawing.Size(100, 14)
        Me.lbllXTE.Text = "XTE (nm)"
        '
        'lbllDTG
        '
        Me.lbllDTG.ForeColor = System.Drawing.Color.White
        Me.lbllDTG.Location = New System.Drawing.Point(140, 42)
        Me.lbllDTG.Name = "lbllDTG"
        Me.lbllDTG.Size = New System.Drawing.Size(90, 14)
        Me.lbllDTG.Text = "DTG (nm)"
        '
        'lbllCTS
        '
        Me.lbllCTS.ForeColor = System.Drawing.Color.White
        Me.lbllCTS.Location = New System.Drawing.Point(12, 42)
        Me.lbllCTS.Name = "lbllCTS"
        Me.lbllCTS.Size = New System.Drawing.Size(100, 14)
        Me.lbllCTS.Text = "CTS (°)"
        '
        'lblgXTEbarVert
        '
        Me.lblgXTEbarVert.BackColor = System.Drawing.Color.White
        Me.lblgXTEbarVert.Location = New System.Drawing.Point(119, 135)
        Me.lblgXTEbarVert.Name = "lblgXTEbarVert"
        Me.lblgXTEbarVert.Size = New System.Drawing.Size(2, 20)
        '
        'lblgXTEbarHor
        '
        Me.lblgXTEbarHor.BackColor = System.Drawing.Color.White
        Me.lblgXTEbarHor.Location = New System.Drawing.Point(0, 141)
        Me.lblgXTEbarHor.Name = "lblgXTEbarHor"
        Me.lblgXTEbarHor.Size = New System.Drawing.Size(240, 8)
        '
        'pnlNav2
        '
        Me.pnlNav2.BackColor = System.Drawing.Color.Black
        Me.pnlNav2.Controls.Add(Me.lbllHDOP)
        Me.pnlNav2.Controls.Add(Me.lblHeight)
        Me.pnlNav2.Controls.Add(Me.lblHDOP)
        Me.pnlNav2.Controls.Add(Me.lbllHeight)
        Me.pnlNav2.Location = New System.Drawing.Point(9, 200)
        Me.pnlNav2.Name = "pnlNav2"
        Me.pnlNav2.Size = New System.Drawing.Size(217, 92)
        '
        'lbllHDOP
        '
        Me.lbllHDOP.ForeColor = System.Drawing.Color.White
        Me.lbllHDOP.Location = New System.Drawing.Point(133, 15)
        Me.lbllHDOP.Name = "lbllHDOP"
        Me.lbllHDOP.Size = New System.Drawing.Size(80, 14)
        Me.lbllHDOP.Text = "HDOP"
        '
        'lblHeight
        '
        Me.lblHeight.Font = New System.Drawing.Font("Tahoma", 26.0!, System.Drawing.FontStyle.Regular)
        Me.lblHeight.ForeColor = System.Drawing.Color.Lime
        Me.lblHeight.Location = New System.Drawing.Point(0, 29)
        Me.lblHeight.Name = "lblHeight"
        Me.lblHeight.Size = New System.Drawing.Size(110, 35)
        Me.lblHeight.Text = "00000"
        '
        'lblHDOP
        '
        Me.lblHDOP.Font = New System.Drawing.Font("Tahoma", 26.0!, System.Drawing.FontStyle.Regular)
        Me.lblHDOP.ForeColor = System.Drawing.Color.Lime
        Me.lblHDOP.Location = New System.Drawing.Point(134, 29)
        Me.lblHDOP.Name = "lblHDOP"
        Me.lblHDOP.Size = New System.Drawing.Size(81, 35)
        Me.lblHDOP.Text = "0.0"
        '
        'lbllHeight
        '
        Me.lbllHeight.ForeColor = System.Drawing.Color.White
        Me.lbllHeight.Location = New System.Drawing.Point(5, 15)
        Me.lbllHeight.Name = "lbllHeight"
        Me.lbllHeight.Size = New System.Drawing.Size(100, 14)
        Me.lbllHeight.Text = "Height (m)                 HDOP"
        '
        'lblgSats
        '
        Me.lblgSats.BackColor = System.Drawing.Color.Black
        Me.lblgSats.ForeColor = System.Drawing.Color.Black
        Me.lblgSats.Location = New System.Drawing.Point(232, 210)
        Me.lblgSats.Name = "lblgSats"
        Me.lblgSats.Size = New System.Drawing.Size(7, 80)
        '
        'lblLon
        '
        Me.lblLon.Font = New System.Drawing.Font("Tahoma", 22.0!, System.Drawing.FontStyle.Regular)
        Me.lblLon.ForeColor = System.Drawing.Color.Lime
        Me.lblLon.Location = New System.Drawing.Point(10, 257)
        Me.lblLon.Name = "lblLon"
        Me.lblLon.Size = New System.Drawing.Size(206, 36)
        Me.lblLon.Text = "---°--.---' -"
        Me.lblLon.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTTG
        '
        Me.lblTTG.Font = New System.Drawing.Font("Tahoma", 22.0!, System.Drawing.FontStyle.Regular)
        Me.lblTTG.ForeColor = System.Drawing.Color.Cyan
        Me.lblTTG.Location = New System.Drawing.Point(105, 108)
        Me.lblTTG.Name = "lblTTG"
        Me.lblTTG.Size = New System.Drawing.Size(132, 29)
        Me.lblTTG.Text = "---"
        Me.lblTTG.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblLat
        '
        Me.lblLat.Font = New System.Drawing.Font("Tahoma", 22.0!, System.Drawing.FontStyle.Regular)
        Me.lblLat.ForeColor = System.Drawing.Color.Lime
        Me.lblLat.Location = New System.Drawing.Point(10, 221)
        Me.lblLat.Name = "lblLat"
        Me.lblLat.Size = New System.Drawing.Size(209, 36)
        Me.lblLat.Text = "---°--.---' -"
        Me.lblLat.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblXTE
        '
        Me.lblXTE.Font = New System.Drawing.Font("Tahoma", 22.0!, System.Drawing.FontStyle.Regular)
        Me.lblXTE.ForeColor = System.Drawing.Color.Cyan
        Me.lblXTE.Location = New System.Drawing.Point(1, 108)
        Me.lblXTE.Name = "lblXTE"
        Me.lblXTE.Size = New System.Drawing.Size(85, 29)
        Me.lblXTE.Text = "0,00"
        Me.lblXTE.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblSOG
        '
        Me.lblSOG.Font = New System.Drawing.Font("Tahoma", 26.0!, System.Drawing.FontStyle.Regular)
        Me.lblSOG.ForeColor = System.Drawing.Color.Lime
        Me.lblSOG.Location = New System.Drawing.Point(104, 163)
        Me.lblSOG.Name = "lblSOG"
        Me.lblSOG.Size = New System.Drawing.Size(130, 35)
        Me.lblSOG.Text = "0.0"
        Me.lblSOG.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblCOG
        '
        Me.lblCOG.Font = New System.Drawing.Font("Tahoma", 26.0!, System.Drawing.FontStyle.Regular)
        Me.lblCOG.ForeColor = System.Drawing.Color.Lime
        Me.lblCOG.Location = New System.Drawing.Point(1, 163)
        Me.lblCOG.Name = "lblCOG"
        Me.lblCOG.Size = New System.Drawing.Size(74, 35)
        Me.lblCOG.Text = "000"
        Me.lblCOG.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblDTG
        '
        Me.lblDTG.Font = New System.Drawing.Font("Tahoma", 26.0!, System.Drawing.FontStyle.Regular)
        Me.lblDTG.ForeColor = System.Drawing.Color.Cyan
        Me.lblDTG.Location = New System.Drawing.Point(97, 54)
        Me.lblDTG.Name = "lblDTG"
        Me.lblDTG.Size = New System.Drawing.Size(140, 35)
        Me.lblDTG.Text = "0.00"
        Me.lblDTG.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblCTS
        '
        Me.lblCTS.Font = New System.Drawing.Font("Tahoma", 26.0!, System.Drawing.FontStyle.Regular)
        Me.lblCTS.ForeColor = System.Drawing.Color.Cyan
        Me.lblCTS.Location = New System.Drawing.Point(1, 54)
        Me.lblCTS.Name = "lblCTS"
        Me.lblCTS.Size = New System.Drawing.Size(74, 35)
        Me.lblCTS.Text = "000"
        Me.lblCTS.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblWaypoint
        '
        Me.lblWaypoint.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblWaypoint.ForeColor = System.Drawing.Color.Cyan
        Me.lblWaypoint.Location = New System.Drawing.Point(-499, 0)
        Me.lblWaypoint.Name = "lblWaypoint"
        Me.lblWaypoint.Size = New System.Drawing.Size(1240, 40)
        Me.lblWaypoint.Text = "<destination>"
        Me.lblWaypoint.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'picBattery
        '
        Me.picBattery.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.picBattery.Image = CType(resources.GetObject("picBattery.Image"), System.Drawing.Image)
        Me.picBattery.Location = New System.Drawing.Point(0, 209)
        Me.picBattery.Name = "picBattery"
        Me.picBattery.Size = New System.Drawing.Size(6, 82)
        Me.picBattery.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'picSatelites
        '
        Me.picSatelites.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.picSatelites.Image = CType(resources.GetObject("picSatelites.Image"), System.Drawing.Image)
        Me.picSatelites.Location = New System.Drawing.Point(231, 209)
        Me.picSatelites.Name = "picSatelites"
        Me.picSatelites.Size = New System.Drawing.Size(10, 82)
        Me.picSatelites.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'tabTrip
        '
        Me.tabTrip.BackColor = System.Drawing.Color.Black
        Me.tabTrip.Controls.Add(Me.lbllTripTimeToGo)
        Me.tabTrip.Controls.Add(Me.lbllTripMilesToGo)
        Me.tabTrip.Controls.Add(Me.lbllTripArrTime)
        Me.tabTrip.Controls.Add(Me.lbllTripArrDate)
        Me.tabTrip.Controls.Add(Me.line2mid)
        Me.tabTrip.Controls.Add(Me.lbllTripTimeDone)
        Me.tabTrip.Controls.Add(Me.lbllTripMilesDone)
        Me.tabTrip.Controls.Add(Me.lbllTripStartTime)
        Me.tabTrip.Controls.Add(Me.lbllTripStartDate)
        Me.tabTrip.Controls.Add(Me.lbllTripTotalMiles)
        Me.tabTrip.Controls.Add(Me.lblTripTimeToGo)
        Me.tabTrip.Controls.Add(Me.lblTripMilesToGo)
        Me.tabTrip.Controls.Add(Me.lblTripTimeDone)
        Me.tabTrip.Controls.Add(Me.lblTripMilesDone)
        Me.tabTrip.Controls.Add(Me.lblTripArrTime)
        Me.tabTrip.Controls.Add(Me.lblTripArrDate)
        Me.tabTrip.Controls.Add(Me.lblTripStartTime)
        Me.tabTrip.Controls.Add(Me.lblTripStartDate)
        Me.tabTrip.Controls.Add(Me.lblTripTotalMiles)
        Me.tabTrip.Controls.Add(Me.btTripEdit)
        Me.tabTrip.Controls.Add(Me.btTripReverse)
        Me.tabTrip.Controls.Add(Me.lblTripFile)
        Me.tabTrip.Controls.Add(Me.btTripOpen)
        Me.tabTrip.Controls.Add(Me.btTripReset)
        Me.tabTrip.Controls.Add(Me.picTrip)
        Me.tabTrip.Location = New System.Drawing.Point(0, 0)
        Me.tabTrip.Name = "tabTrip"
        Me.tabTrip.Size = New System.Drawing.Size(232, 291)
        Me.tabTrip.Text = "Trip"
        '
        'lbllTripTimeToGo
        '
        Me.lbllTripTimeToGo.ForeColor = System.Drawing.Color.White
        Me.lbllTripTimeToGo.Location = New System.Drawing.Point(130, 246)
        Me.lbllTripTimeToGo.Name = "lbllTripTimeToGo"
        Me.lbllTripTimeToGo.Size = New System.Drawing.Size(105, 14)
        Me.lbllTripTimeToGo.Text = "Est.To Go (h:m:s)"
        '
        'lbllTripMilesToGo
        '
        Me.lbllTripMilesToGo.ForeColor = System.Drawing.Color.White
        Me.lbllTripMilesToGo.Location = New System.Drawing.Point(25, 246)
        Me.lbllTripMilesToGo.Name = "lbllTripMilesToGo"
        Me.lbllTripMilesToGo.Size = New System.Drawing.Size(90, 14)
        Me.lbllTripMilesToGo.Text = "To Go (nm)"
        '
        'lbllTripArrTime
        '
        Me.lbllTripArrTime.ForeColor = System.Drawing.Color.White
        Me.lbllTripArrTime.Location = New System.Drawing.Point(130, 201)
        Me.lbllTripArrTime.Name = "lbllTripArrTime"
        Me.lbllTripArrTime.Size = New System.Drawing.Size(105, 14)
        Me.lbllTripArrTime.Text = "Est.Arrival (d-m-y)"
        '
        'lbllTripArrDate
        '
        Me.lbllTripArrDate.ForeColor = System.Drawing.Color.White
        Me.lbllTripArrDate.Location = New System.Drawing.Point(10, 201)
        Me.lbllTripArrDate.Name = "lbllTripArrDate"
        Me.lbllTripArrDate.Size = New System.Drawing.Size(110, 14)
        Me.lbllTripArrDate.Text = "Est.Arrival (d-m-y)"
        '
        'line2mid
        '
        Me.line2mid.BackColor = System.Drawing.Color.White
        Me.line2mid.ForeColor = System.Drawing.Color.White
        Me.line2mid.Location = New System.Drawing.Point(0, 187)
        Me.line2mid.Name = "line2mid"
        Me.line2mid.Size = New System.Drawing.Size(240, 4)
        '
        'lbllTripTimeDone
        '
        Me.lbllTripTimeDone.ForeColor = System.Drawing.Color.White
        Me.lbllTripTimeDone.Location = New System.Drawing.Point(130, 136)
        Me.lbllTripTimeDone.Name = "lbllTripTimeDone"
        Me.lbllTripTimeDone.Size = New System.Drawing.Size(100, 14)
        Me.lbllTripTimeDone.Text = "Travelled (h:m:s)"
        '
        'lbllTripMilesDone
        '
        Me.lbllTripMilesDone.ForeColor = System.Drawing.Color.White
        Me.lbllTripMilesDone.Location = New System.Drawing.Point(20, 136)
        Me.lbllTripMilesDone.Name = "lbllTripMilesDone"
        Me.lbllTripMilesDone.Size = New System.Drawing.Size(90, 14)
        Me.lbllTripMilesDone.Text = "Travelled (nm)"
        '
        'lbllTripStartTime
        '
        Me.lbllTripStartTime.ForeColor = System.Drawing.Color.White
        Me.lbllTripStartTime.Location = New System.Drawing.Point(145, 91)
        Me.lbllTripStartTime.Name = "lbllTripStartTime"
        Me.lbllTripStartTime.Size = New System.Drawing.Size(80, 14)
        Me.lbllTripStartTime.Text = "Start (h:m:s)"
        '
        'lbllTripStartDate
        '
        Me.lbllTripStartDate.ForeColor = System.Drawing.Color.White
        Me.lbllTripStartDate.Location = New System.Drawing.Point(14, 91)
        Me.lbllTripStartDate.Name = "lbllTripStartDate"
        Me.lbllTripStartDate.Size = New System.Drawing.Size(110, 14)
        Me.lbllTripStartDate.Text = "Start (dd-mm-yy)"
        '
        'lbllTripTotalMiles
        '
        Me.lbllTripTotalMiles.ForeColor = System.Drawing.Color.White
        Me.lbllTripTotalMiles.Location = New System.Drawing.Point(8, 62)
        Me.lbllTripTotalMiles.Name = "lbllTripTotalMiles"
        Me.lbllTripTotalMiles.Size = New System.Drawing.Size(120, 14)
        Me.lbllTripTotalMiles.Text = "Total Distance (nm)"
        '
        'lblTripTimeToGo
        '
        Me.lblTripTimeToGo.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular)
        Me.lblTripTimeToGo.ForeColor = System.Drawing.Color.Cyan
        Me.lblTripTimeToGo.Location = New System.Drawing.Point(122, 260)
        Me.lblTripTimeToGo.Name = "lblTripTimeToGo"
        Me.lblTripTimeToGo.Size = New System.Drawing.Size(117, 25)
        Me.lblTripTimeToGo.Text = "23:58:58"
        Me.lblTripTimeToGo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTripMilesToGo
        '
        Me.lblTripMilesToGo.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular)
        Me.lblTripMilesToGo.ForeColor = System.Drawing.Color.Cyan
        Me.lblTripMilesToGo.Location = New System.Drawing.Point(1, 260)
        Me.lblTripMilesToGo.Name = "lblTripMilesToGo"
        Me.lblTripMilesToGo.Size = New System.Drawing.Size(119, 25)
        Me.lblTripMilesToGo.Text = "0.00"
        Me.lblTripMilesToGo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTripTimeDone
        '
        Me.lblTripTimeDone.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular)
        Me.lblTripTimeDone.ForeColor = System.Drawing.Color.Cyan
        Me.lblTripTimeDone.Location = New System.Drawing.Point(122, 150)
        Me.lblTripTimeDone.Name = "lblTripTimeDone"
        Me.lblTripTimeDone.Size = New System.Drawing.Size(117, 25)
        Me.lblTripTimeDone.Text = "23:58:58"
        Me.lblTripTimeDone.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTripMilesDone
        '
        Me.lblTripMilesDone.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular)
        Me.lblTripMilesDone.ForeColor = System.Drawing.Color.Cyan
        Me.lblTripMilesDone.Location = New System.Drawing.Point(1, 150)
        Me.lblTripMilesDone.Name = "lblTripMilesDone"
        Me.lblTripMilesDone.Size = New System.Drawing.Size(119, 25)
        Me.lblTripMilesDone.Text = "0.00"
        Me.lblTripMilesDone.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTripArrTime
        '
        Me.lblTripArrTime.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular)
        Me.lblTripArrTime.ForeColor = System.Drawing.Color.Cyan
        Me.lblTripArrTime.Location = New System.Drawing.Point(122, 215)
        Me.lblTripArrTime.Name = "lblTripArrTime"
        Me.lblTripArrTime.Size = New System.Drawing.Size(117, 25)
        Me.lblTripArrTime.Text = "23:58:58"
        Me.lblTripArrTime.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTripArrDate
        '
        Me.lblTripArrDate.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular)
        Me.lblTripArrDate.ForeColor = System.Drawing.Color.Cyan
        Me.lblTripArrDate.Location = New System.Drawing.Point(1, 215)
        Me.lblTripArrDate.Name = "lblTripArrDate"
        Me.lblTripArrDate.Size = New System.Drawing.Size(124, 25)
        Me.lblTripArrDate.Text = "30-03-08"
        Me.lblTripArrDate.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTripStartTime
        '
        Me.lblTripStartTime.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular)
        Me.lblTripStartTime.ForeColor = System.Drawing.Color.Cyan
        Me.lblTripStartTime.Location = New System.Drawing.Point(122, 105)
        Me.lblTripStartTime.Name = "lblTripStartTime"
        Me.lblTripStartTime.Size = New System.Drawing.Size(117, 25)
        Me.lblTripStartTime.Text = "23:58:58"
        Me.lblTripStartTime.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTripStartDate
        '
        Me.lblTripStartDate.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular)
        Me.lblTripStartDate.ForeColor = System.Drawing.Color.Cyan
        Me.lblTripStartDate.Location = New System.Drawing.Point(1, 105)
        Me.lblTripStartDate.Name = "lblTripStartDate"
        Me.lblTripStartDate.Size = New System.Drawing.Size(123, 25)
        Me.lblTripStartDate.Text = "30-03-08"
        Me.lblTripStartDate.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTripTotalMiles
        '
        Me.lblTripTotalMiles.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular)
        Me.lblTripTotalMiles.ForeColor = System.Drawing.Color.Cyan
        Me.lblTripTotalMiles.Location = New System.Drawing.Point(122, 55)
        Me.lblTripTotalMiles.Name = "lblTripTotalMiles"
        Me.lblTripTotalMiles.Size = New System.Drawing.Size(117, 25)
        Me.lblTripTotalMiles.Text = "0000.00"
        Me.lblTripTotalMiles.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btTripEdit
        '
        Me.btTripEdit.Location = New System.Drawing.Point(180, 18)
        Me.btTripEdit.Name = "btTripEdit"
        Me.btTripEdit.Size = New System.Drawing.Size(60, 32)
        Me.btTripEdit.TabIndex = 4
        Me.btTripEdit.Text = "Edit"
        '
        'btTripReverse
        '
        Me.btTripReverse.Enabled = False
        Me.btTripReverse.Location = New System.Drawing.Point(60, 18)
        Me.btTripReverse.Name = "btTripReverse"
        Me.btTripReverse.Size = New System.Drawing.Size(60, 32)
        Me.btTripReverse.TabIndex = 2
        Me.btTripReverse.Text = "Reverse"
        '
        'lblTripFile
        '
        Me.lblTripFile.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.lblTripFile.ForeColor = System.Drawing.Color.Cyan
        Me.lblTripFile.Location = New System.Drawing.Point(0, 0)
        Me.lblTripFile.Name = "lblTripFile"
        Me.lblTripFile.Size = New System.Drawing.Size(240, 18)
        Me.lblTripFile.Text = "no trip loaded"
        Me.lblTripFile.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btTripOpen
        '
        Me.btTripOpen.Location = New System.Drawing.Point(0, 18)
        Me.btTripOpen.Name = "btTripOpen"
        Me.btTripOpen.Size = New System.Drawing.Size(60, 32)
        Me.btTripOpen.TabIndex = 1
        Me.btTripOpen.Text = "Open"
        '
        'btTripReset
        '
        Me.btTripReset.Location = New System.Drawing.Point(120, 18)
        Me.btTripReset.Name = "btTripReset"
        Me.btTripReset.Size = New System.Drawing.Size(60, 32)
        Me.btTripReset.TabIndex = 3
        Me.btTripReset.Text = "Reset"
        '
        'picTrip
        '
        Me.picTrip.Location = New System.Drawing.Point(0, 50)
        Me.picTrip.Name = "picTrip"
        Me.picTrip.Size = New System.Drawing.Size(240, 245)
        Me.picTrip.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'tabNMEA
        '
        Me.tabNMEA.BackColor = System.Drawing.Color.Black
        Me.tabNMEA.Controls.Add(Me.tbSimRate)
        Me.tabNMEA.Controls.Add(Me.txtNMEA)
        Me.tabNMEA.Controls.Add(Me.btConnect)
        Me.tabNMEA.Controls.Add(Me.cbPorts)
        Me.tabNMEA.Location = New System.Drawing.Point(0, 0)
        Me.tabNMEA.Name = "tabNMEA"
        Me.tabNMEA.Size = New System.Drawing.Size(232, 291)
        Me.tabNMEA.Text = "NMEA"
        '
        'tbSimRate
        '
        Me.tbSimRate.LargeChange = 1
        Me.tbSimRate.Location = New System.Drawing.Point(0, 30)
        Me.tbSimRate.Maximum = 4
        Me.tbSimRate.Minimum = -4
        Me.tbSimRate.Name = "tbSimRate"
        Me.tbSimRate.Size = New System.Drawing.Size(240, 20)
        Me.tbSimRate.TabIndex = 2
        '
        'txtNMEA
        '
        Me.txtNMEA.AcceptsReturn = True
        Me.txtNMEA.BackColor = System.Drawing.Color.Black
        Me.txtNMEA.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNMEA.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtNMEA.ForeColor = System.Drawing.Color.Lime
        Me.txtNMEA.Location = New System.Drawing.Point(0, 35)
        Me.txtNMEA.MaxLength = 3100
        Me.txtNMEA.Multiline = True
        Me.txtNMEA.Name = "txtNMEA"
        Me.txtNMEA.ReadOnly = True
        Me.txtNMEA.Size = New System.Drawing.Size(240, 260)
        Me.txtNMEA.TabIndex = 3
        Me.txtNMEA.TabStop = False
        '
        'btConnect
        '
        Me.btConnect.Location = New System.Drawing.Point(160, 0)
        Me.btConnect.Name = "btConnect"
        Me.btConnect.Size = New System.Drawing.Size(80, 30)
        Me.btConnect.TabIndex = 1
        Me.btConnect.Text = "Connect"
        '
        'cbPorts
        '
        Me.cbPorts.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbPorts.Location = New System.Drawing.Point(0, 7)
        Me.cbPorts.Name = "cbPorts"
        Me.cbPorts.Size = New System.Drawing.Size(158, 22)
        Me.cbPorts.TabIndex = 0
        '
        'tabPref
        '
        Me.tabPref.BackColor = System.Drawing.Color.Black
        Me.tabPref.Controls.Add(Me.cbColorXTE)
        Me.tabPref.Controls.Add(Me.lbllColorXTE)
        Me.tabPref.Controls.Add(Me.cbColorLines)
        Me.tabPref.Controls.Add(Me.lbllColorLines)
        Me.tabPref.Controls.Add(Me.cbColorLabels)
        Me.tabPref.Controls.Add(Me.lbllColorLabels)
        Me.tabPref.Controls.Add(Me.cbColorTripData)
        Me.tabPref.Controls.Add(Me.lbllColorTripData)
        Me.tabPref.Controls.Add(Me.cbColorGpsBad)
        Me.tabPref.Controls.Add(Me.lbllColorGpsBad)
        Me.tabPref.Controls.Add(Me.cbColorGpsGood)
        Me.tabPref.Controls.Add(Me.lbllColorGpsGood)
        Me.tabPref.Controls.Add(Me.lbllColors)
        Me.tabPref.Controls.Add(Me.cbColorBack)
        Me.tabPref.Controls.Add(Me.lbllColorBack)
        Me.tabPref.Controls.Add(Me.rbUnitsKM)
        Me.tabPref.Controls.Add(Me.rbUnitsNM)
        Me.tabPref.Location = New System.Drawing.Point(0, 0)
        Me.tabPref.Name = "tabPref"
        Me.tabPref.Size = New System.Drawing.Size(240, 293)
        Me.tabPref.Text = "Pref"
        '
        'cbColorXTE
        '
        Me.cbColorXTE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbColorXTE.Items.Add("Black")
        Me.cbColorXTE.Items.Add("Dark Blue")
        Me.cbColorXTE.Items.Add("Dark Green")
        Me.cbColorXTE.Items.Add("Dark Cyan")
        Me.cbColorXTE.Items.Add("Dark Red")
        Me.cbColorXTE.Items.Add("Dark Magenta")
        Me.cbColorXTE.Items.Add("Brown")
        Me.cbColorXTE.Items.Add("Light Gray")
        Me.cbColorXTE.Items.Add("Gray")
        Me.cbColorXTE.Items.Add("Blue")
        Me.cbColorXTE.Items.Add("Green")
        Me.cbColorXTE.Items.Add("Cyan")
        Me.cbColorXTE.Items.Add("Red")
        Me.cbColorXTE.Items.Add("Magenta")
        Me.cbColorXTE.Items.Add("Yellow")
        Me.cbColorXTE.Items.Add("White")
        Me.cbColorXTE.Location = New System.Drawing.Point(130, 200)
        Me.cbColorXTE.Name = "cbColorXTE"
        Me.cbColorXTE.Size = New System.Drawing.Size(100, 22)
        Me.cbColorXTE.TabIndex = 6
        '
        'lbllColorXTE
        '
        Me.lbllColorXTE.ForeColor = System.Drawing.Color.White
        Me.lbllColorXTE.Location = New System.Drawing.Point(45, 203)
        Me.lbllColorXTE.Name = "lbllColorXTE"
        Me.lbllColorXTE.Size = New System.Drawing.Size(80, 14)
        Me.lbllColorXTE.Text = "XTE Bar"
        '
        'cbColorLines
        '
        Me.cbColorLines.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbColorLines.Items.Add("Black")
        Me.cbColorLines.Items.Add("Dark Blue")
        Me.cbColorLines.Items.Add("Dark Green")
        Me.cbColorLines.Items.Add("Dark Cyan")
        Me.cbColorLines.Items.Add("Dark Red")
        Me.cbColorLines.Items.Add("Dark Magenta")
        Me.cbColorLines.Items.Add("Brown")
        Me.cbColorLines.Items.Add("Light Gray")
        Me.cbColorLines.Items.Add("Gray")
        Me.cbColorLines.Items.Add("Blue")
        Me.cbColorLines.Items.Add("Green")
        Me.cbColorLines.Items.Add("Cyan")
        Me.cbColorLines.Items.Add("Red")
        Me.cbColorLines.Items.Add("Magenta")
        Me.cbColorLines.Items.Add("Yellow")
        Me.cbColorLines.Items.Add("White")
        Me.cbColorLines.Location = New System.Drawing.Point(130, 175)
        Me.cbColorLines.Name = "cbColorLines"
        Me.cbColorLines.Size = New System.Drawing.Size(100, 22)
        Me.cbColorLines.TabIndex = 5
        '
        'lbllColorLines
        '
        Me.lbllColorLines.ForeColor = System.Drawing.Color.White
        Me.lbllColorLines.Location = New System.Drawing.Point(45, 178)
        Me.lbllColorLines.Name = "lbllColorLines"
        Me.lbllColorLines.Size = New System.Drawing.Size(80, 14)
        Me.lbllColorLines.Text = "Lines"
        '
        'cbColorLabels
        '
        Me.cbColorLabels.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbColorLabels.Items.Add("Black")
        Me.cbColorLabels.Items.Add("Dark Blue")
        Me.cbColorLabels.Items.Add("Dark Green")
        Me.cbColorLabels.Items.Add("Dark Cyan")
        Me.cbColorLabels.Items.Add("Dark Red")
        Me.cbColorLabels.Items.Add("Dark Magenta")
        Me.cbColorLabels.Items.Add("Brown")
        Me.cbColorLabels.Items.Add("Light Gray")
        Me.cbColorLabels.Items.Add("Gray")
        Me.cbColorLabels.Items.Add("Blue")
        Me.cbColorLabels.Items.Add("Green")
        Me.cbColorLabels.Items.Add("Cyan")
        Me.cbColorLabels.Items.Add("Red")
        Me.cbColorLabels.Items.Add("Magenta")
        Me.cbColorLabels.Items.Add("Yellow")
        Me.cbColorLabels.Items.Add("White")
        Me.cbColorLabels.Location = New System.Drawing.Point(130, 150)
        Me.cbColorLabels.Name = "cbColorLabels"
        Me.cbColorLabels.Size = New System.Drawing.Size(100, 22)
        Me.cbColorLabels.TabIndex = 4
        '
        'lbllColorLabels
        '
        Me.lbllColorLabels.ForeColor = System.Drawing.Color.White
        Me.lbllColorLabels.Location = New System.Drawing.Point(45, 153)
        Me.lbllColorLabels.Name = "lbllColorLabels"
        Me.lbllColorLabels.Size = New System.Drawing.Size(80, 14)
        Me.lbllColorLabels.Text = "Labels"
        '
        'cbColorTripData
        '
        Me.cbColorTripData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbColorTripData.Items.Add("Black")
        Me.cbColorTripData.Items.Add("Dark Blue")
        Me.cbColorTripData.Items.Add("Dark Green")
        Me.cbColorTripData.Items.Add("Dark Cyan")
        Me.cbColorTripData.Items.Add("Dark Red")
        Me.cbColorTripData.Items.Add("Dark Magenta")
        Me.cbColorTripData.Items.Add("Brown")
        Me.cbColorTripData.Items.Add("Light Gray")
        Me.cbColorTripData.Items.Add("Gray")
        Me.cbColorTripData.Items.Add("Blue")
        Me.cbColorTripData.Items.Add("Green")
        Me.cbColorTripData.Items.Add("Cyan")
        Me.cbColorTripData.Items.Add("Red")
        Me.cbColorTripData.Items.Add("Magenta")
        Me.cbColorTripData.Items.Add("Yellow")
        Me.cbColorTripData.Items.Add("White")
        Me.cbColorTripData.Location = New System.Drawing.Point(130, 125)
        Me.cbColorTripData.Name = "cbColorTripData"
        Me.cbColorTripData.Size = New System.Drawing.Size(100, 22)
        Me.cbColorTripData.TabIndex = 3
        '
        'lbllColorTripData
        '
        Me.lbllColorTripData.ForeColor = System.Drawing.Color.White
        Me.lbllColorTripData.Location = New System.Drawing.Point(45, 128)
        Me.lbllColorTripData.Name = "lbllColorTripData"
        Me.lbllColorTripData.Size = New System.Drawing.Size(80, 14)
        Me.lbllColorTripData.Text = "Trip Data"
        '
        'cbColorGpsBad
        '
        Me.cbColorGpsBad.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbColorGpsBad.Items.Add("Black")
        Me.cbColorGpsBad.Items.Add("Dark Blue")
        Me.cbColorGpsBad.Items.Add("Dark Green")
        Me.cbColorGpsBad.Items.Add("Dark Cyan")
        Me.cbColorGpsBad.Items.Add("Dark Red")
        Me.cbColorGpsBad.Items.Add("Dark Magenta")
        Me.cbColorGpsBad.Items.Add("Brown")
        Me.cbColorGpsBad.Items.Add("Light Gray")
        Me.cbColorGpsBad.Items.Add("Gray")
        Me.cbColorGpsBad.Items.Add("Blue")
        Me.cbColorGpsBad.Items.Add("Green")
        Me.cbColorGpsBad.Items.Add("Cyan")
        Me.cbColorGpsBad.Items.Add("Red")
        Me.cbColorGpsBad.Items.Add("Magenta")
        Me.cbColorGpsBad.Items.Add("Yellow")
        Me.cbColorGpsBad.Items.Add("White")
        Me.cbColorGpsBad.Location = New System.Drawing.Point(130, 100)
        Me.cbColorGpsBad.Name = "cbColorGpsBad"
        Me.cbColorGpsBad.Size = New System.Drawing.Size(100, 22)
        Me.cbColorGpsBad.TabIndex = 2
        '
        'lbllColorGpsBad
        '
        Me.lbllColorGpsBad.ForeColor = System.Drawing.Color.White
        Me.lbllColorGpsBad.Location = New System.Drawing.Point(45, 103)
        Me.lbllColorGpsBad.Name = "lbllColorGpsBad"
        Me.lbllColorGpsBad.Size = New System.Drawing.Size(80, 14)
        Me.lbllColorGpsBad.Text = "No GPS Data"
        '
        'cbColorGpsGood
        '
        Me.cbColorGpsGood.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbColorGpsGood.Items.Add("Black")
        Me.cbColorGpsGood.Items.Add("Dark Blue")
        Me.cbColorGpsGood.Items.Add("Dark Green")
        Me.cbColorGpsGood.Items.Add("Dark Cyan")
        Me.cbColorGpsGood.Items.Add("Dark Red")
        Me.cbColorGpsGood.Items.Add("Dark Magenta")
        Me.cbColorGpsGood.Items.Add("Brown")
        Me.cbColorGpsGood.Items.Add("Light Gray")
        Me.cbColorGpsGood.Items.Add("Gray")
        Me.cbColorGpsGood.Items.Add("Blue")
        Me.cbColorGpsGood.Items.Add("Green")
        Me.cbColorGpsGood.Items.Add("Cyan")
        Me.cbColorGpsGood.Items.Add("Red")
        Me.cbColorGpsGood.Items.Add("Magenta")
        Me.cbColorGpsGood.Items.Add("Yellow")
        Me.cbColorGpsGood.Items.Add("White")
        Me.cbColorGpsGood.Location = New System.Drawing.Point(130, 75)
        Me.cbColorGpsGood.Name = "cbColorGpsGood"
        Me.cbColorGpsGood.Size = New System.Drawing.Size(100, 22)
        Me.cbColorGpsGood.TabIndex = 1
        '
        'lbllColorGpsGood
        '
        Me.lbllColorGpsGood.ForeColor = System.Drawing.Color.White
        Me.lbllColorGpsGood.Location = New System.Drawing.Point(45, 78)
        Me.lbllColorGpsGood.Name = "lbllColorGpsGood"
        Me.lbllColorGpsGood.Size = New System.Drawing.Size(80, 14)
        Me.lbllColorGpsGood.Text = "GPS Data"
        '
        'lbllColors
        '
        Me.lbllColors.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lbllColors.ForeColor = System.Drawing.Color.White
        Me.lbllColors.Location = New System.Drawing.Point(20, 30)
        Me.lbllColors.Name = "lbllColors"
        Me.lbllColors.Size = New System.Drawing.Size(50, 14)
        Me.lbllColors.Text = "Colors"
        '
        'cbColorBack
        '
        Me.cbColorBack.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbColorBack.Items.Add("Black")
        Me.cbColorBack.Items.Add("Dark Blue")
        Me.cbColorBack.Items.Add("Dark Green")
        Me.cbColorBack.Items.Add("Dark Cyan")
        Me.cbColorBack.Items.Add("Dark Red")
        Me.cbColorBack.Items.Add("Dark Magenta")
        Me.cbColorBack.Items.Add("Brown")
        Me.cbColorBack.Items.Add("Light Gray")
        Me.cbColorBack.Items.Add("Gray")
        Me.cbColorBack.Items.Add("Blue")
        Me.cbColorBack.Items.Add("Green")
        Me.cbColorBack.Items.Add("Cyan")
        Me.cbColorBack.Items.Add("Red")
        Me.cbColorBack.Items.Add("Magenta")
        Me.cbColorBack.Items.Add("Yellow")
        Me.cbColorBack.Items.Add("White")
        Me.cbColorBack.Location = New System.Drawing.Point(130, 50)
        Me.cbColorBack.Name = "cbColorBack"
        Me.cbColorBack.Size = New System.Drawing.Size(100, 22)
        Me.cbColorBack.TabIndex = 0
        '
        'lbllColorBack
        '
        Me.lbllColorBack.ForeColor = System.Drawing.Color.White
        Me.lbllColorBack.Location = New System.Drawing.Point(45, 53)
        Me.lbllColorBack.Name = "lbllColorBack"
        Me.lbllColorBack.Size = New System.Drawing.Size(80, 14)
        Me.lbllColorBack.Text = "Background"
        '
        'rbUnitsKM
        '
        Me.rbUnitsKM.ForeColor = System.Drawing.Color.White
        Me.rbUnitsKM.Location = New System.Drawing.Point(130, 257)
        Me.rbUnitsKM.Name = "rbUnitsKM"
        Me.rbUnitsKM.Size = New System.Drawing.Size(70, 20)
        Me.rbUnitsKM.TabIndex = 8
        Me.rbUnitsKM.Text = "km/kmh"
        '
        'rbUnitsNM
        '
        Me.rbUnitsNM.ForeColor = System.Drawing.Color.White
        Me.rbUnitsNM.Location = New System.Drawing.Point(20, 257)
        Me.rbUnitsNM.Name = "rbUnitsNM"
        Me.rbUnitsNM.Size = New System.Drawing.Size(70, 20)
        Me.rbUnitsNM.TabIndex = 7
        Me.rbUnitsNM.Text = "nm/kts"
        '
        'tabQuit
        '
        Me.tabQuit.BackColor = System.Drawing.Color.Black
        Me.tabQuit.Controls.Add(Me.lblAsmCompany)
        Me.tabQuit.Controls.Add(Me.lblAsmCopyright)
        Me.tabQuit.Controls.Add(Me.lblAsmName)
        Me.tabQuit.Location = New System.Drawing.Point(0, 0)
        Me.tabQuit.Name = "tabQuit"
        Me.tabQuit.Size = New System.Drawing.Size(232, 291)
        Me.tabQuit.Text = "Quit"
        '
        'lblAsmCompany
        '
        Me.lblAsmCompany.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.lblAsmCompany.ForeColor = System.Drawing.Color.White
        Me.lblAsmCompany.Location = New System.Drawing.Point(10, 265)
        Me.lblAsmCompany.Name = "lblAsmCompany"
        Me.lblAsmCompany.Size = New System.Drawing.Size(220, 20)
        Me.lblAsmCompany.Text = "Company"
        Me.lblAsmCompany.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblAsmCopyright
        '
        Me.lblAsmCopyright.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.lblAsmCopyright.ForeColor = System.Drawing.Color.White
        Me.lblAsmCopyright.Location = New System.Drawing.Point(10, 240)
        Me.lblAsmCopyright.Name = "lblAsmCopyright"
        Me.lblAsmCopyright.Size = New System.Drawing.Size(220, 20)
        Me.lblAsmCopyright.Text = "Copyright"
        Me.lblAsmCopyright.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblAsmName
        '
        Me.lblAsmName.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblAsmName.ForeColor = System.Drawing.Color.Cyan
        Me.lblAsmName.Location = New System.Drawing.Point(10, 20)
        Me.lblAsmName.Name = "lblAsmName"
        Me.lblAsmName.Size = New System.Drawing.Size(220, 20)
        Me.lblAsmName.Text = "drataTix   v#.#.#"
        Me.lblAsmName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'timDisplay
        '
        Me.timDisplay.Interval = 1000
        '
        'frmNav
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(240, 320)
        Me.ControlBox = False
        Me.Controls.Add(Me.tabPanel)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(0, 0)
        Me.MinimizeBox = False
        Me.Name = "frmNav"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.tabPanel.ResumeLayout(False)
        Me.tabNav.ResumeLayout(False)
        Me.pnlNavVMG.ResumeLayout(False)
        Me.pnlNav2.ResumeLayout(False)
        Me.tabTrip.ResumeLayout(False)
        Me.tabNMEA.ResumeLayout(False)
        Me.tabPref.ResumeLayout(False)
        Me.tabQuit.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
