<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTrip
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
    Private mainMenu1 As System.Windows.Forms.MainMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTrip))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.btUp = New System.Windows.Forms.Button()
        Me.btDown = New System.Windows.Forms.Button()
        Me.btDel = New System.Windows.Forms.Button()
        Me.btOK = New System.Windows.Forms.Button()
        Me.lstPoints = New System.Windows.Forms.ListBox()
        Me.btAdd = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btUp
        '
        Me.btUp.Location = New System.Drawing.Point(32, 0)
        Me.btUp.Name = "btUp"
        Me.btUp.Size = New System.Drawing.Size(70, 24)
        Me.btUp.TabIndex = 1
        Me.btUp.TabStop = False
        Me.btUp.Text = "Up"
        '
        'btDown
        '
        Me.btDown.Location = New System.Drawing.Point(138, 0)
        Me.btDown.Name = "btDown"
        Me.btDown.Size = New System.Drawing.Size(70, 24)
        Me.btDown.TabIndex = 2
        Me.btDown.TabStop = False
        Me.btDown.Text = "Down"
        '
        'btDel
        '
        Me.btDel.Location = New System.Drawing.Point(0, 0)
        Me.btDel.Name = "btDel"
        Me.btDel.Size = New System.Drawing.Size(30, 24)
        Me.btDel.TabIndex = 3
        Me.btDel.TabStop = False
        Me.btDel.Text = "Del"
        '
        'btOK
        '
        Me.btOK.Location = New System.Drawing.Point(210, 0)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(30, 24)
        Me.btOK.TabIndex = 4
        Me.btOK.TabStop = False
        Me.btOK.Text = "OK"
        '
        'lstPoints
        '
        Me.lstPoints.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.lstPoints.Location = New System.Drawing.Point(0, 23)
        Me.lstPoints.Name = "lstPoints"
        Me.lstPoints.Size = New System.Drawing.Size(240, 299)
        Me.lstPoints.TabIndex = 0
        '
        'btAdd
        '
        Me.btAdd.Location = New System.Drawing.Point(103, 0)
        Me.btAdd.Name = "btAdd"
        Me.btAdd.Size = New System.Drawing.Size(34, 24)
        Me.btAdd.TabIndex = 5
        Me.btAdd.TabStop = False
        Me.btAdd.Text = "Add"
        '
        'frmTrip
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(240, 320)
        Me.ControlBox = False
        Me.Controls.Add(Me.btAdd)
        Me.Controls.Add(Me.btOK)
        Me.Controls.Add(Me.btDel)
        Me.Controls.Add(Me.btDown)
        Me.Controls.Add(Me.btUp)
        Me.Controls.Add(Me.lstPoints)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.MinimizeBox = False
        Me.Name = "frmTrip"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btUp As System.Windows.Forms.Button
    Friend WithEvents btDown As System.Windows.Forms.Button
    Friend WithEvents btDel As System.Windows.Forms.Button
    Friend WithEvents btOK As System.Windows.Forms.Button
    Friend WithEvents lstPoints As System.Windows.Forms.ListBox
    Friend WithEvents btAdd As System.Windows.Forms.Button
End Class
