Namespace WindowsApplication1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Site_Props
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Site_Props))
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Site_DST_Used = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Site_Altitude = New System.Windows.Forms.NumericUpDown
        Me.Site_TZone = New System.Windows.Forms.NumericUpDown
        Me.Site_Twilight = New System.Windows.Forms.NumericUpDown
        Me.Site_Latitude = New System.Windows.Forms.NumericUpDown
        Me.Site_Longitude = New System.Windows.Forms.NumericUpDown
        Me.Site_Planetarium = New System.Windows.Forms.ComboBox
        Me.Site_Acquisition = New System.Windows.Forms.ComboBox
        Me.RealPosition1 = New RestoreState.RealPosition(Me.components)
        Me.NorthButton = New System.Windows.Forms.RadioButton
        Me.SouthButton = New System.Windows.Forms.RadioButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.EastButton = New System.Windows.Forms.RadioButton
        Me.WestButton = New System.Windows.Forms.RadioButton
        Me.Button1 = New System.Windows.Forms.Button
        CType(Me.Site_Altitude, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Site_TZone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Site_Twilight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Site_Latitude, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Site_Longitude, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.BackColor = System.Drawing.SystemColors.Control
        Me.OK_Button.Location = New System.Drawing.Point(129, 204)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(65, 21)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        Me.OK_Button.UseVisualStyleBackColor = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.GhostWhite
        Me.Label24.Location = New System.Drawing.Point(2, 119)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(100, 13)
        Me.Label24.TabIndex = 74
        Me.Label24.Text = "Twilight Angle (deg)"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.GhostWhite
        Me.Label32.Location = New System.Drawing.Point(39, 145)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(62, 13)
        Me.Label32.TabIndex = 72
        Me.Label32.Text = "Planetarium"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Site_DST_Used
        '
        Me.Site_DST_Used.AutoSize = True
        Me.Site_DST_Used.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Site_DST_Used.Location = New System.Drawing.Point(198, 66)
        Me.Site_DST_Used.Name = "Site_DST_Used"
        Me.Site_DST_Used.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Site_DST_Used.Size = New System.Drawing.Size(69, 17)
        Me.Site_DST_Used.TabIndex = 71
        Me.Site_DST_Used.TabStop = False
        Me.Site_DST_Used.Text = "DST Site"
        Me.Site_DST_Used.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Site_DST_Used.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 13)
        Me.Label1.TabIndex = 67
        Me.Label1.Text = "Latitude (degs)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 13)
        Me.Label2.TabIndex = 68
        Me.Label2.Text = "Longitude (degs)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(44, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 13)
        Me.Label3.TabIndex = 69
        Me.Label3.Text = "Altitude (ft)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(20, 67)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(81, 13)
        Me.Label4.TabIndex = 70
        Me.Label4.Text = "Time Zone (hrs)"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.GhostWhite
        Me.Label5.Location = New System.Drawing.Point(43, 172)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(58, 13)
        Me.Label5.TabIndex = 76
        Me.Label5.Text = "Acquisition"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Site_Altitude
        '
        Me.Site_Altitude.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.Site_Altitude.Location = New System.Drawing.Point(103, 90)
        Me.Site_Altitude.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.Site_Altitude.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.Site_Altitude.Name = "Site_Altitude"
        Me.Site_Altitude.Size = New System.Drawing.Size(79, 20)
        Me.Site_Altitude.TabIndex = 81
        Me.Site_Altitude.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Site_TZone
        '
        Me.Site_TZone.Location = New System.Drawing.Point(103, 64)
        Me.Site_TZone.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.Site_TZone.Minimum = New Decimal(New Integer() {12, 0, 0, -2147483648})
        Me.Site_TZone.Name = "Site_TZone"
        Me.Site_TZone.Size = New System.Drawing.Size(79, 20)
        Me.Site_TZone.TabIndex = 82
        Me.Site_TZone.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Site_Twilight
        '
        Me.Site_Twilight.Location = New System.Drawing.Point(103, 116)
        Me.Site_Twilight.Maximum = New Decimal(New Integer() {3, 0, 0, -2147483648})
        Me.Site_Twilight.Minimum = New Decimal(New Integer() {30, 0, 0, -2147483648})
        Me.Site_Twilight.Name = "Site_Twilight"
        Me.Site_Twilight.Size = New System.Drawing.Size(79, 20)
        Me.Site_Twilight.TabIndex = 83
        Me.Site_Twilight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Site_Twilight.Value = New Decimal(New Integer() {18, 0, 0, -2147483648})
        '
        'Site_Latitude
        '
        Me.Site_Latitude.DecimalPlaces = 5
        Me.Site_Latitude.Location = New System.Drawing.Point(103, 12)
        Me.Site_Latitude.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.Site_Latitude.Name = "Site_Latitude"
        Me.Site_Latitude.Size = New System.Drawing.Size(79, 20)
        Me.Site_Latitude.TabIndex = 85
        Me.Site_Latitude.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Site_Longitude
        '
        Me.Site_Longitude.DecimalPlaces = 5
        Me.Site_Longitude.Location = New System.Drawing.Point(103, 38)
        Me.Site_Longitude.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.Site_Longitude.Name = "Site_Longitude"
        Me.Site_Longitude.Size = New System.Drawing.Size(79, 20)
        Me.Site_Longitude.TabIndex = 89
        Me.Site_Longitude.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Site_Planetarium
        '
        Me.Site_Planetarium.FormattingEnabled = True
        Me.Site_Planetarium.Items.AddRange(New Object() {"None", "TheSky6"})
        Me.Site_Planetarium.Location = New System.Drawing.Point(103, 142)
        Me.Site_Planetarium.Name = "Site_Planetarium"
        Me.Site_Planetarium.Size = New System.Drawing.Size(80, 21)
        Me.Site_Planetarium.Sorted = True
        Me.Site_Planetarium.TabIndex = 90
        Me.Site_Planetarium.TabStop = False
        '
        'Site_Acquisition
        '
        Me.Site_Acquisition.FormattingEnabled = True
        Me.Site_Acquisition.Items.AddRange(New Object() {"None", "CCDAP", "ACP", "CCDSoft", "MaxImDL"})
        Me.Site_Acquisition.Location = New System.Drawing.Point(103, 169)
        Me.Site_Acquisition.Name = "Site_Acquisition"
        Me.Site_Acquisition.Size = New System.Drawing.Size(79, 21)
        Me.Site_Acquisition.TabIndex = 91
        '
        'RealPosition1
        '
        Me.RealPosition1.Parent = Nothing
        '
        'NorthButton
        '
        Me.NorthButton.AutoSize = True
        Me.NorthButton.Location = New System.Drawing.Point(6, 5)
        Me.NorthButton.Name = "NorthButton"
        Me.NorthButton.Size = New System.Drawing.Size(51, 17)
        Me.NorthButton.TabIndex = 92
        Me.NorthButton.TabStop = True
        Me.NorthButton.Text = "North"
        Me.NorthButton.UseVisualStyleBackColor = True
        '
        'SouthButton
        '
        Me.SouthButton.AutoSize = True
        Me.SouthButton.Location = New System.Drawing.Point(63, 5)
        Me.SouthButton.Name = "SouthButton"
        Me.SouthButton.Size = New System.Drawing.Size(53, 17)
        Me.SouthButton.TabIndex = 93
        Me.SouthButton.TabStop = True
        Me.SouthButton.Text = "South"
        Me.SouthButton.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.SouthButton)
        Me.Panel1.Controls.Add(Me.NorthButton)
        Me.Panel1.Location = New System.Drawing.Point(192, 9)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(124, 27)
        Me.Panel1.TabIndex = 94
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.EastButton)
        Me.Panel2.Controls.Add(Me.WestButton)
        Me.Panel2.Location = New System.Drawing.Point(192, 35)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(124, 27)
        Me.Panel2.TabIndex = 95
        '
        'EastButton
        '
        Me.EastButton.AutoSize = True
        Me.EastButton.Location = New System.Drawing.Point(63, 5)
        Me.EastButton.Name = "EastButton"
        Me.EastButton.Size = New System.Drawing.Size(46, 17)
        Me.EastButton.TabIndex = 93
        Me.EastButton.TabStop = True
        Me.EastButton.Text = "East"
        Me.EastButton.UseVisualStyleBackColor = True
        '
        'WestButton
        '
        Me.WestButton.AutoSize = True
        Me.WestButton.Location = New System.Drawing.Point(6, 5)
        Me.WestButton.Name = "WestButton"
        Me.WestButton.Size = New System.Drawing.Size(50, 17)
        Me.WestButton.TabIndex = 92
        Me.WestButton.TabStop = True
        Me.WestButton.Text = "West"
        Me.WestButton.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(198, 90)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(110, 21)
        Me.Button1.TabIndex = 101
        Me.Button1.Text = "Horizon Editor"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Site_Props
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.GhostWhite
        Me.ClientSize = New System.Drawing.Size(324, 232)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Site_Acquisition)
        Me.Controls.Add(Me.Site_Planetarium)
        Me.Controls.Add(Me.Site_Longitude)
        Me.Controls.Add(Me.Site_Latitude)
        Me.Controls.Add(Me.Site_Twilight)
        Me.Controls.Add(Me.Site_TZone)
        Me.Controls.Add(Me.Site_Altitude)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.Site_DST_Used)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.OK_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(100, 100)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(330, 264)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(330, 264)
        Me.Name = "Site_Props"
        Me.RealPosition1.SetRestoreLocation(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Site Properties"
        CType(Me.Site_Altitude, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Site_TZone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Site_Twilight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Site_Latitude, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Site_Longitude, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Site_DST_Used As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Site_Altitude As System.Windows.Forms.NumericUpDown
    Friend WithEvents Site_TZone As System.Windows.Forms.NumericUpDown
    Friend WithEvents Site_Twilight As System.Windows.Forms.NumericUpDown
    Friend WithEvents Site_Latitude As System.Windows.Forms.NumericUpDown
    Friend WithEvents Site_Longitude As System.Windows.Forms.NumericUpDown
    Friend WithEvents Site_Planetarium As System.Windows.Forms.ComboBox
    Friend WithEvents Site_Acquisition As System.Windows.Forms.ComboBox
    Friend WithEvents RealPosition1 As RestoreState.RealPosition
    Friend WithEvents NorthButton As System.Windows.Forms.RadioButton
    Friend WithEvents SouthButton As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents EastButton As System.Windows.Forms.RadioButton
    Friend WithEvents WestButton As System.Windows.Forms.RadioButton
    Friend WithEvents Button1 As System.Windows.Forms.Button

End Class
End Namespace
