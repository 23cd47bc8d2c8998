Namespace CCDNavigator
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Criteria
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Criteria))
        Me.OK_Button = New System.Windows.Forms.Button
        Me.GUI_Filter_Min_Duration = New System.Windows.Forms.NumericUpDown
        Me.GUI_Filter_Mag = New System.Windows.Forms.NumericUpDown
        Me.GUI_Filter_Elevation = New System.Windows.Forms.NumericUpDown
        Me.GUI_Filter_Size = New System.Windows.Forms.NumericUpDown
        Me.GUI_RA_Window = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.RealPosition1 = New RestoreState.RealPosition(Me.components)
        Me.GUI_Use_All = New System.Windows.Forms.CheckBox
        Me.GUI_Dark_Transit = New System.Windows.Forms.CheckBox
        Me.Catalog_Button = New System.Windows.Forms.Button
        Me.Constellation_Button = New System.Windows.Forms.Button
        Me.Min_Avail_Overlay = New System.Windows.Forms.TextBox
        Me.GUI_Session_Date = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.GUI_Largest_Size = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        CType(Me.GUI_Filter_Min_Duration, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GUI_Filter_Mag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GUI_Filter_Elevation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GUI_Filter_Size, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GUI_Largest_Size, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.BackColor = System.Drawing.SystemColors.Control
        Me.OK_Button.Location = New System.Drawing.Point(92, 190)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(56, 21)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        Me.OK_Button.UseVisualStyleBackColor = False
        '
        'GUI_Filter_Min_Duration
        '
        Me.GUI_Filter_Min_Duration.BackColor = System.Drawing.SystemColors.Window
        Me.GUI_Filter_Min_Duration.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.GUI_Filter_Min_Duration.DecimalPlaces = 1
        Me.GUI_Filter_Min_Duration.Increment = New Decimal(New Integer() {1370973867, 2425, 0, 983040})
        Me.GUI_Filter_Min_Duration.Location = New System.Drawing.Point(138, 35)
        Me.GUI_Filter_Min_Duration.Maximum = New Decimal(New Integer() {10, 0, 0, 65536})
        Me.GUI_Filter_Min_Duration.Name = "GUI_Filter_Min_Duration"
        Me.GUI_Filter_Min_Duration.ReadOnly = True
        Me.GUI_Filter_Min_Duration.Size = New System.Drawing.Size(97, 20)
        Me.GUI_Filter_Min_Duration.TabIndex = 71
        Me.GUI_Filter_Min_Duration.TabStop = False
        Me.GUI_Filter_Min_Duration.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GUI_Filter_Mag
        '
        Me.GUI_Filter_Mag.Location = New System.Drawing.Point(138, 138)
        Me.GUI_Filter_Mag.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.GUI_Filter_Mag.Minimum = New Decimal(New Integer() {5, 0, 0, -2147483648})
        Me.GUI_Filter_Mag.Name = "GUI_Filter_Mag"
        Me.GUI_Filter_Mag.Size = New System.Drawing.Size(97, 20)
        Me.GUI_Filter_Mag.TabIndex = 70
        Me.GUI_Filter_Mag.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.GUI_Filter_Mag.Value = New Decimal(New Integer() {5, 0, 0, -2147483648})
        '
        'GUI_Filter_Elevation
        '
        Me.GUI_Filter_Elevation.Location = New System.Drawing.Point(138, 113)
        Me.GUI_Filter_Elevation.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.GUI_Filter_Elevation.Name = "GUI_Filter_Elevation"
        Me.GUI_Filter_Elevation.Size = New System.Drawing.Size(97, 20)
        Me.GUI_Filter_Elevation.TabIndex = 69
        Me.GUI_Filter_Elevation.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GUI_Filter_Size
        '
        Me.GUI_Filter_Size.Location = New System.Drawing.Point(138, 61)
        Me.GUI_Filter_Size.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.GUI_Filter_Size.Name = "GUI_Filter_Size"
        Me.GUI_Filter_Size.Size = New System.Drawing.Size(97, 20)
        Me.GUI_Filter_Size.TabIndex = 68
        Me.GUI_Filter_Size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.GUI_Filter_Size.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'GUI_RA_Window
        '
        Me.GUI_RA_Window.AutoSize = True
        Me.GUI_RA_Window.Location = New System.Drawing.Point(13, 39)
        Me.GUI_RA_Window.Name = "GUI_RA_Window"
        Me.GUI_RA_Window.Size = New System.Drawing.Size(123, 13)
        Me.GUI_RA_Window.TabIndex = 66
        Me.GUI_RA_Window.Text = "Minimum Availability (hrs)"
        Me.GUI_RA_Window.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(11, 141)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(125, 13)
        Me.Label31.TabIndex = 65
        Me.Label31.Text = "Faintest Brightness (mag)"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(24, 64)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(112, 13)
        Me.Label28.TabIndex = 64
        Me.Label28.Text = "Smallest Size (arc-min)"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(16, 116)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 13)
        Me.Label6.TabIndex = 63
        Me.Label6.Text = "Lowest Elevation (degs)"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RealPosition1
        '
        Me.RealPosition1.Parent = Nothing
        '
        'GUI_Use_All
        '
        Me.GUI_Use_All.AutoSize = True
        Me.GUI_Use_All.Location = New System.Drawing.Point(21, 166)
        Me.GUI_Use_All.Name = "GUI_Use_All"
        Me.GUI_Use_All.Size = New System.Drawing.Size(94, 17)
        Me.GUI_Use_All.TabIndex = 103
        Me.GUI_Use_All.Text = "Use All Criteria"
        Me.GUI_Use_All.UseVisualStyleBackColor = True
        '
        'GUI_Dark_Transit
        '
        Me.GUI_Dark_Transit.AutoSize = True
        Me.GUI_Dark_Transit.Location = New System.Drawing.Point(138, 166)
        Me.GUI_Dark_Transit.Name = "GUI_Dark_Transit"
        Me.GUI_Dark_Transit.Size = New System.Drawing.Size(89, 17)
        Me.GUI_Dark_Transit.TabIndex = 102
        Me.GUI_Dark_Transit.Text = "Dark Transit"
        Me.GUI_Dark_Transit.UseVisualStyleBackColor = True
        '
        'Catalog_Button
        '
        Me.Catalog_Button.Location = New System.Drawing.Point(8, 190)
        Me.Catalog_Button.Name = "Catalog_Button"
        Me.Catalog_Button.Size = New System.Drawing.Size(78, 21)
        Me.Catalog_Button.TabIndex = 124
        Me.Catalog_Button.Text = "Catalogs"
        Me.Catalog_Button.UseVisualStyleBackColor = True
        '
        'Constellation_Button
        '
        Me.Constellation_Button.Location = New System.Drawing.Point(154, 190)
        Me.Constellation_Button.Name = "Constellation_Button"
        Me.Constellation_Button.Size = New System.Drawing.Size(82, 21)
        Me.Constellation_Button.TabIndex = 125
        Me.Constellation_Button.Text = "Constellations"
        Me.Constellation_Button.UseVisualStyleBackColor = True
        '
        'Min_Avail_Overlay
        '
        Me.Min_Avail_Overlay.BackColor = System.Drawing.SystemColors.Window
        Me.Min_Avail_Overlay.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Min_Avail_Overlay.Location = New System.Drawing.Point(138, 35)
        Me.Min_Avail_Overlay.Name = "Min_Avail_Overlay"
        Me.Min_Avail_Overlay.ReadOnly = True
        Me.Min_Avail_Overlay.Size = New System.Drawing.Size(81, 20)
        Me.Min_Avail_Overlay.TabIndex = 104
        Me.Min_Avail_Overlay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GUI_Session_Date
        '
        Me.GUI_Session_Date.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.GUI_Session_Date.Location = New System.Drawing.Point(138, 10)
        Me.GUI_Session_Date.Name = "GUI_Session_Date"
        Me.GUI_Session_Date.RightToLeft = System.Windows.Forms.RightToLeft.[No]
        Me.GUI_Session_Date.Size = New System.Drawing.Size(97, 20)
        Me.GUI_Session_Date.TabIndex = 120
        Me.GUI_Session_Date.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(66, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 13)
        Me.Label1.TabIndex = 121
        Me.Label1.Text = "Session Date"
        '
        'GUI_Largest_Size
        '
        Me.GUI_Largest_Size.Location = New System.Drawing.Point(138, 87)
        Me.GUI_Largest_Size.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.GUI_Largest_Size.Name = "GUI_Largest_Size"
        Me.GUI_Largest_Size.Size = New System.Drawing.Size(97, 20)
        Me.GUI_Largest_Size.TabIndex = 123
        Me.GUI_Largest_Size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.GUI_Largest_Size.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(28, 90)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(108, 13)
        Me.Label2.TabIndex = 122
        Me.Label2.Text = "Largest Size (arc-min)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Criteria
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.GhostWhite
        Me.ClientSize = New System.Drawing.Size(241, 218)
        Me.Controls.Add(Me.GUI_Largest_Size)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GUI_Session_Date)
        Me.Controls.Add(Me.Min_Avail_Overlay)
        Me.Controls.Add(Me.GUI_Use_All)
        Me.Controls.Add(Me.GUI_Dark_Transit)
        Me.Controls.Add(Me.Catalog_Button)
        Me.Controls.Add(Me.Constellation_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.GUI_Filter_Min_Duration)
        Me.Controls.Add(Me.GUI_Filter_Mag)
        Me.Controls.Add(Me.GUI_Filter_Elevation)
        Me.Controls.Add(Me.GUI_Filter_Size)
        Me.Controls.Add(Me.GUI_RA_Window)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label6)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(100, 100)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(500, 500)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(247, 200)
        Me.Name = "Criteria"
        Me.RealPosition1.SetRestoreLocation(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Target Criteria"
        CType(Me.GUI_Filter_Min_Duration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GUI_Filter_Mag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GUI_Filter_Elevation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GUI_Filter_Size, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GUI_Largest_Size, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents GUI_Filter_Min_Duration As System.Windows.Forms.NumericUpDown
    Friend WithEvents GUI_Filter_Mag As System.Windows.Forms.NumericUpDown
    Friend WithEvents GUI_Filter_Elevation As System.Windows.Forms.NumericUpDown
    Friend WithEvents GUI_Filter_Size As System.Windows.Forms.NumericUpDown
    Friend WithEvents GUI_RA_Window As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents RealPosition1 As RestoreState.RealPosition
    Friend WithEvents GUI_Use_All As System.Windows.Forms.CheckBox
    Friend WithEvents GUI_Dark_Transit As System.Windows.Forms.CheckBox
    Friend WithEvents Catalog_Button As System.Windows.Forms.Button
    Friend WithEvents Constellation_Button As System.Windows.Forms.Button
    Friend WithEvents Min_Avail_Overlay As System.Windows.Forms.TextBox
    Friend WithEvents GUI_Session_Date As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GUI_Largest_Size As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
End Namespace
