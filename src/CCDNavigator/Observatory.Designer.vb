Namespace CCDNavigator
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Observatory
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Observatory))
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Latitude_N = New System.Windows.Forms.RadioButton()
        Me.Latitude_S = New System.Windows.Forms.RadioButton()
        Me.Longitude_E = New System.Windows.Forms.RadioButton()
        Me.Longitude_W = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ObsAltitude = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ObsTwilight = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ObsZone = New System.Windows.Forms.NumericUpDown()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ObsDST = New System.Windows.Forms.CheckBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.LoadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowUT = New System.Windows.Forms.CheckBox()
        Me.LatDegs = New System.Windows.Forms.NumericUpDown()
        Me.LatMins = New System.Windows.Forms.NumericUpDown()
        Me.LatSecs = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.LngSecs = New System.Windows.Forms.NumericUpDown()
        Me.LngMins = New System.Windows.Forms.NumericUpDown()
        Me.LngDegs = New System.Windows.Forms.NumericUpDown()
        Me.HorizGraph = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.AzPosn = New System.Windows.Forms.NumericUpDown()
        Me.ElPosn = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ClearButton = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Start_Scope = New System.Windows.Forms.Button()
        Me.Stop_Scope = New System.Windows.Forms.Button()
        Me.SkyImport = New System.Windows.Forms.Button()
        Me.SkyExport = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.UseScope = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.ObsAltitude, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ObsTwilight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ObsZone, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.LatDegs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LatMins, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LatSecs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LngSecs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LngMins, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LngDegs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HorizGraph, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AzPosn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ElPosn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.UseScope.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(515, 398)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 19
        Me.OK_Button.Text = "OK"
        Me.ToolTip1.SetToolTip(Me.OK_Button, "Click to save the current Site object and return to the main menu, if the Site N" & _
                "ame has changed, a new Site object will be created.")
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 20
        Me.Cancel_Button.Text = "Cancel"
        Me.ToolTip1.SetToolTip(Me.Cancel_Button, "Click to cancel changes to the current Site object and return to the main menu")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(36, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Latitude"
        Me.ToolTip1.SetToolTip(Me.Label2, "Your site's latitude in degrees, minutes and seconds")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(27, 82)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Longitude"
        Me.ToolTip1.SetToolTip(Me.Label3, "Your site's longitude in degrees minutes and seconds")
        '
        'Latitude_N
        '
        Me.Latitude_N.AutoSize = True
        Me.Latitude_N.Location = New System.Drawing.Point(15, 4)
        Me.Latitude_N.Name = "Latitude_N"
        Me.Latitude_N.Size = New System.Drawing.Size(33, 17)
        Me.Latitude_N.TabIndex = 5
        Me.Latitude_N.TabStop = True
        Me.Latitude_N.Text = "N"
        Me.ToolTip1.SetToolTip(Me.Latitude_N, "Select if your site is north of the equator")
        Me.Latitude_N.UseVisualStyleBackColor = True
        '
        'Latitude_S
        '
        Me.Latitude_S.AutoSize = True
        Me.Latitude_S.Location = New System.Drawing.Point(53, 4)
        Me.Latitude_S.Name = "Latitude_S"
        Me.Latitude_S.Size = New System.Drawing.Size(32, 17)
        Me.Latitude_S.TabIndex = 6
        Me.Latitude_S.TabStop = True
        Me.Latitude_S.Text = "S"
        Me.ToolTip1.SetToolTip(Me.Latitude_S, "Select if your site is south of the equator")
        Me.Latitude_S.UseVisualStyleBackColor = True
        '
        'Longitude_E
        '
        Me.Longitude_E.AutoSize = True
        Me.Longitude_E.Location = New System.Drawing.Point(15, 1)
        Me.Longitude_E.Name = "Longitude_E"
        Me.Longitude_E.Size = New System.Drawing.Size(32, 17)
        Me.Longitude_E.TabIndex = 10
        Me.Longitude_E.TabStop = True
        Me.Longitude_E.Text = "E"
        Me.ToolTip1.SetToolTip(Me.Longitude_E, "Select if your site is east of Greenwich")
        Me.Longitude_E.UseVisualStyleBackColor = True
        '
        'Longitude_W
        '
        Me.Longitude_W.AutoSize = True
        Me.Longitude_W.Location = New System.Drawing.Point(53, 1)
        Me.Longitude_W.Name = "Longitude_W"
        Me.Longitude_W.Size = New System.Drawing.Size(36, 17)
        Me.Longitude_W.TabIndex = 11
        Me.Longitude_W.TabStop = True
        Me.Longitude_W.Text = "W"
        Me.ToolTip1.SetToolTip(Me.Longitude_W, "Select if your site is west of Greenwich")
        Me.Longitude_W.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(24, 134)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(57, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Altitude (ft)"
        Me.ToolTip1.SetToolTip(Me.Label4, "Your site's altitude in feet")
        '
        'ObsAltitude
        '
        Me.ObsAltitude.Location = New System.Drawing.Point(83, 131)
        Me.ObsAltitude.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.ObsAltitude.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.ObsAltitude.Name = "ObsAltitude"
        Me.ObsAltitude.Size = New System.Drawing.Size(76, 20)
        Me.ObsAltitude.TabIndex = 14
        Me.ObsAltitude.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.ObsAltitude, "Your site's altitude in feet")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 160)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Twillight Angle"
        Me.ToolTip1.SetToolTip(Me.Label5, "Sun angle in degrees (below the horizon) that defines darkness, Civil = -6, Naut" & _
                "ical = -12, Astronomical = -18")
        '
        'ObsTwilight
        '
        Me.ObsTwilight.Location = New System.Drawing.Point(83, 157)
        Me.ObsTwilight.Maximum = New Decimal(New Integer() {3, 0, 0, -2147483648})
        Me.ObsTwilight.Minimum = New Decimal(New Integer() {30, 0, 0, -2147483648})
        Me.ObsTwilight.Name = "ObsTwilight"
        Me.ObsTwilight.Size = New System.Drawing.Size(76, 20)
        Me.ObsTwilight.TabIndex = 16
        Me.ObsTwilight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.ObsTwilight, "Sun angle in degrees  (below the horizon) that defines darkness, Civil = -6, Naut" & _
                "ical = -12, Astronomical = -18")
        Me.ObsTwilight.Value = New Decimal(New Integer() {3, 0, 0, -2147483648})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(23, 108)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 13)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Time Zone"
        Me.ToolTip1.SetToolTip(Me.Label6, "Your site's time zone (offset in hours from GMT)")
        '
        'ObsZone
        '
        Me.ObsZone.Location = New System.Drawing.Point(83, 105)
        Me.ObsZone.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.ObsZone.Minimum = New Decimal(New Integer() {12, 0, 0, -2147483648})
        Me.ObsZone.Name = "ObsZone"
        Me.ObsZone.Size = New System.Drawing.Size(76, 20)
        Me.ObsZone.TabIndex = 12
        Me.ObsZone.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.ObsZone, "Your site's time zone (offset in hours from GMT)")
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Latitude_S)
        Me.Panel1.Controls.Add(Me.Latitude_N)
        Me.Panel1.Location = New System.Drawing.Point(227, 50)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(95, 25)
        Me.Panel1.TabIndex = 17
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Longitude_E)
        Me.Panel2.Controls.Add(Me.Longitude_W)
        Me.Panel2.Location = New System.Drawing.Point(227, 78)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(96, 23)
        Me.Panel2.TabIndex = 18
        '
        'ObsDST
        '
        Me.ObsDST.AutoSize = True
        Me.ObsDST.Location = New System.Drawing.Point(198, 107)
        Me.ObsDST.Name = "ObsDST"
        Me.ObsDST.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ObsDST.Size = New System.Drawing.Size(97, 17)
        Me.ObsDST.TabIndex = 13
        Me.ObsDST.Text = "DST Observed"
        Me.ToolTip1.SetToolTip(Me.ObsDST, "Check this box if Daylight Savings Time is observed at this site")
        Me.ObsDST.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoadToolStripMenuItem, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(673, 24)
        Me.MenuStrip1.TabIndex = 20
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'LoadToolStripMenuItem
        '
        Me.LoadToolStripMenuItem.Name = "LoadToolStripMenuItem"
        Me.LoadToolStripMenuItem.Size = New System.Drawing.Size(43, 20)
        Me.LoadToolStripMenuItem.Text = "Load"
        Me.LoadToolStripMenuItem.ToolTipText = "Load a previously created Site object"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.SaveToolStripMenuItem.Text = "Save"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(59, 20)
        Me.SaveAsToolStripMenuItem.Text = "Save As"
        '
        'ShowUT
        '
        Me.ShowUT.AutoSize = True
        Me.ShowUT.Location = New System.Drawing.Point(175, 131)
        Me.ShowUT.Name = "ShowUT"
        Me.ShowUT.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ShowUT.Size = New System.Drawing.Size(120, 17)
        Me.ShowUT.TabIndex = 15
        Me.ShowUT.Text = "Display Times in UT"
        Me.ToolTip1.SetToolTip(Me.ShowUT, "Check this box to have ALL times displayed in Universal Time")
        Me.ShowUT.UseVisualStyleBackColor = True
        '
        'LatDegs
        '
        Me.LatDegs.Location = New System.Drawing.Point(83, 53)
        Me.LatDegs.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.LatDegs.Name = "LatDegs"
        Me.LatDegs.Size = New System.Drawing.Size(48, 20)
        Me.LatDegs.TabIndex = 2
        Me.LatDegs.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.LatDegs, "Degs of Latitude")
        Me.LatDegs.Value = New Decimal(New Integer() {65, 0, 0, 0})
        '
        'LatMins
        '
        Me.LatMins.Location = New System.Drawing.Point(130, 53)
        Me.LatMins.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.LatMins.Name = "LatMins"
        Me.LatMins.Size = New System.Drawing.Size(48, 20)
        Me.LatMins.TabIndex = 3
        Me.LatMins.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.LatMins, "Minutes of Latitude")
        Me.LatMins.Value = New Decimal(New Integer() {59, 0, 0, 0})
        '
        'LatSecs
        '
        Me.LatSecs.DecimalPlaces = 1
        Me.LatSecs.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.LatSecs.Location = New System.Drawing.Point(177, 53)
        Me.LatSecs.Maximum = New Decimal(New Integer() {599, 0, 0, 65536})
        Me.LatSecs.Name = "LatSecs"
        Me.LatSecs.Size = New System.Drawing.Size(48, 20)
        Me.LatSecs.TabIndex = 4
        Me.LatSecs.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.LatSecs, "Seconds of Latitude")
        Me.LatSecs.Value = New Decimal(New Integer() {599, 0, 0, 65536})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(83, 37)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(32, 13)
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "Degs"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(131, 37)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(29, 13)
        Me.Label8.TabIndex = 29
        Me.Label8.Text = "Mins"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(177, 37)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(31, 13)
        Me.Label9.TabIndex = 30
        Me.Label9.Text = "Secs"
        '
        'LngSecs
        '
        Me.LngSecs.DecimalPlaces = 1
        Me.LngSecs.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.LngSecs.Location = New System.Drawing.Point(177, 79)
        Me.LngSecs.Maximum = New Decimal(New Integer() {599, 0, 0, 65536})
        Me.LngSecs.Name = "LngSecs"
        Me.LngSecs.Size = New System.Drawing.Size(48, 20)
        Me.LngSecs.TabIndex = 9
        Me.LngSecs.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.LngSecs, "Seconds of Longitude")
        Me.LngSecs.Value = New Decimal(New Integer() {599, 0, 0, 65536})
        '
        'LngMins
        '
        Me.LngMins.Location = New System.Drawing.Point(130, 79)
        Me.LngMins.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.LngMins.Name = "LngMins"
        Me.LngMins.Size = New System.Drawing.Size(48, 20)
        Me.LngMins.TabIndex = 8
        Me.LngMins.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.LngMins, "Minutes of Longitude")
        Me.LngMins.Value = New Decimal(New Integer() {59, 0, 0, 0})
        '
        'LngDegs
        '
        Me.LngDegs.Location = New System.Drawing.Point(83, 79)
        Me.LngDegs.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.LngDegs.Name = "LngDegs"
        Me.LngDegs.Size = New System.Drawing.Size(48, 20)
        Me.LngDegs.TabIndex = 7
        Me.LngDegs.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.LngDegs, "Degrees of Longitude")
        Me.LngDegs.Value = New Decimal(New Integer() {65, 0, 0, 0})
        '
        'HorizGraph
        '
        ChartArea1.AxisX.Crossing = -1.7976931348623157E+308R
        ChartArea1.AxisX.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
        ChartArea1.AxisX.Interval = 30.0R
        ChartArea1.AxisX.Maximum = 360.0R
        ChartArea1.AxisX.Minimum = 0.0R
        ChartArea1.AxisX.Title = "S"
        ChartArea1.AxisY.Interval = 15.0R
        ChartArea1.AxisY.LabelAutoFitStyle = CType(((System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.DecreaseFont Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.StaggeredLabels) _
            Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep30), System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles)
        ChartArea1.AxisY.Maximum = 90.0R
        ChartArea1.AxisY.Minimum = 0.0R
        ChartArea1.AxisY.Title = "Elevation Degrees"
        ChartArea1.Name = "ChartArea1"
        Me.HorizGraph.ChartAreas.Add(ChartArea1)
        Legend1.Name = "Legend1"
        Me.HorizGraph.Legends.Add(Legend1)
        Me.HorizGraph.Location = New System.Drawing.Point(13, 221)
        Me.HorizGraph.Name = "HorizGraph"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series1.Color = System.Drawing.Color.Red
        Series1.Legend = "Legend1"
        Series1.MarkerSize = 3
        Series1.Name = "Min Elevation"
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series2.Color = System.Drawing.Color.DarkGreen
        Series2.Legend = "Legend1"
        Series2.MarkerSize = 3
        Series2.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Square
        Series2.Name = "Horizon"
        Me.HorizGraph.Series.Add(Series1)
        Me.HorizGraph.Series.Add(Series2)
        Me.HorizGraph.Size = New System.Drawing.Size(641, 161)
        Me.HorizGraph.TabIndex = 35
        Me.HorizGraph.TabStop = False
        Me.HorizGraph.Text = "Horizon Obstructions"
        Me.ToolTip1.SetToolTip(Me.HorizGraph, "Horizon obstacle graph shows the elevation of obstacles surrounding the site")
        '
        'AzPosn
        '
        Me.AzPosn.Location = New System.Drawing.Point(87, 26)
        Me.AzPosn.Maximum = New Decimal(New Integer() {359, 0, 0, 0})
        Me.AzPosn.Name = "AzPosn"
        Me.AzPosn.Size = New System.Drawing.Size(72, 20)
        Me.AzPosn.TabIndex = 17
        Me.AzPosn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.AzPosn, "Changing the Azimuth will write the Elevation value to the horizon graph at the A" & _
                "zimuth position")
        '
        'ElPosn
        '
        Me.ElPosn.Location = New System.Drawing.Point(165, 26)
        Me.ElPosn.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.ElPosn.Name = "ElPosn"
        Me.ElPosn.Size = New System.Drawing.Size(72, 20)
        Me.ElPosn.TabIndex = 18
        Me.ElPosn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.ElPosn, "Changing this value will write the Elevation value to the horizon graph at the Az" & _
                "imuth position")
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(93, 10)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(44, 13)
        Me.Label10.TabIndex = 38
        Me.Label10.Text = "Azimuth"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(167, 10)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(51, 13)
        Me.Label11.TabIndex = 39
        Me.Label11.Text = "Elevation"
        '
        'ClearButton
        '
        Me.ClearButton.Location = New System.Drawing.Point(6, 24)
        Me.ClearButton.Name = "ClearButton"
        Me.ClearButton.Size = New System.Drawing.Size(75, 23)
        Me.ClearButton.TabIndex = 40
        Me.ClearButton.TabStop = False
        Me.ClearButton.Text = "Clear"
        Me.ToolTip1.SetToolTip(Me.ClearButton, "Clear the horizon graph")
        Me.ClearButton.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.GhostWhite
        Me.Label12.Location = New System.Drawing.Point(77, 361)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(15, 13)
        Me.Label12.TabIndex = 41
        Me.Label12.Text = "N"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.GhostWhite
        Me.Label13.Location = New System.Drawing.Point(476, 361)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(15, 13)
        Me.Label13.TabIndex = 42
        Me.Label13.Text = "N"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.GhostWhite
        Me.Label14.Location = New System.Drawing.Point(178, 361)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(14, 13)
        Me.Label14.TabIndex = 43
        Me.Label14.Text = "E"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.GhostWhite
        Me.Label15.Location = New System.Drawing.Point(375, 361)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(18, 13)
        Me.Label15.TabIndex = 44
        Me.Label15.Text = "W"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "xml"
        '
        'Start_Scope
        '
        Me.Start_Scope.Location = New System.Drawing.Point(7, 19)
        Me.Start_Scope.Name = "Start_Scope"
        Me.Start_Scope.Size = New System.Drawing.Size(75, 23)
        Me.Start_Scope.TabIndex = 45
        Me.Start_Scope.TabStop = False
        Me.Start_Scope.Text = "Start"
        Me.ToolTip1.SetToolTip(Me.Start_Scope, "Begin tracing your horizon with your telescope")
        Me.Start_Scope.UseVisualStyleBackColor = True
        '
        'Stop_Scope
        '
        Me.Stop_Scope.Location = New System.Drawing.Point(88, 19)
        Me.Stop_Scope.Name = "Stop_Scope"
        Me.Stop_Scope.Size = New System.Drawing.Size(75, 23)
        Me.Stop_Scope.TabIndex = 46
        Me.Stop_Scope.TabStop = False
        Me.Stop_Scope.Text = "Stop"
        Me.ToolTip1.SetToolTip(Me.Stop_Scope, "Terminate horizon tracing using your telescope")
        Me.Stop_Scope.UseVisualStyleBackColor = True
        '
        'SkyImport
        '
        Me.SkyImport.Location = New System.Drawing.Point(6, 19)
        Me.SkyImport.Name = "SkyImport"
        Me.SkyImport.Size = New System.Drawing.Size(75, 23)
        Me.SkyImport.TabIndex = 49
        Me.SkyImport.TabStop = False
        Me.SkyImport.Text = "Import"
        Me.ToolTip1.SetToolTip(Me.SkyImport, "Import a local horizon from TheSky6 (FILENAME.hrz files)")
        Me.SkyImport.UseVisualStyleBackColor = True
        '
        'SkyExport
        '
        Me.SkyExport.Location = New System.Drawing.Point(87, 19)
        Me.SkyExport.Name = "SkyExport"
        Me.SkyExport.Size = New System.Drawing.Size(75, 23)
        Me.SkyExport.TabIndex = 50
        Me.SkyExport.TabStop = False
        Me.SkyExport.Text = "Export"
        Me.ToolTip1.SetToolTip(Me.SkyExport, "Export to a Sky6 local horizon file (FILENAME.hrz)")
        Me.SkyExport.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.UseScope)
        Me.GroupBox2.Controls.Add(Me.GroupBox1)
        Me.GroupBox2.Location = New System.Drawing.Point(390, 27)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(268, 187)
        Me.GroupBox2.TabIndex = 56
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Horizon"
        Me.ToolTip1.SetToolTip(Me.GroupBox2, "Set the horizon with Sky6, your telescope or manually")
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ClearButton)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.AzPosn)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.ElPosn)
        Me.GroupBox3.Location = New System.Drawing.Point(11, 126)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(244, 52)
        Me.GroupBox3.TabIndex = 53
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Manual"
        '
        'UseScope
        '
        Me.UseScope.Controls.Add(Me.Start_Scope)
        Me.UseScope.Controls.Add(Me.Stop_Scope)
        Me.UseScope.Location = New System.Drawing.Point(86, 72)
        Me.UseScope.Name = "UseScope"
        Me.UseScope.Size = New System.Drawing.Size(169, 48)
        Me.UseScope.TabIndex = 52
        Me.UseScope.TabStop = False
        Me.UseScope.Text = "Scan With Telescope"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.SkyExport)
        Me.GroupBox1.Controls.Add(Me.SkyImport)
        Me.GroupBox1.Location = New System.Drawing.Point(86, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(169, 53)
        Me.GroupBox1.TabIndex = 51
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "TheSky6 Local Horizon"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(180, 170)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(115, 37)
        Me.Button1.TabIndex = 57
        Me.Button1.TabStop = False
        Me.Button1.Text = "Get from TheSky6"
        Me.ToolTip1.SetToolTip(Me.Button1, "Import location information and normal horizon from TheSky6")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Label16.Location = New System.Drawing.Point(503, 346)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(87, 13)
        Me.Label16.TabIndex = 54
        Me.Label16.Text = "Azimuth Degrees"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Window
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(534, 281)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(83, 24)
        Me.Label17.TabIndex = 55
        Me.Label17.Text = "Horizon"
        '
        'Observatory
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(673, 439)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.HorizGraph)
        Me.Controls.Add(Me.LngSecs)
        Me.Controls.Add(Me.LngMins)
        Me.Controls.Add(Me.LngDegs)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.LatSecs)
        Me.Controls.Add(Me.LatMins)
        Me.Controls.Add(Me.LatDegs)
        Me.Controls.Add(Me.ShowUT)
        Me.Controls.Add(Me.ObsDST)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ObsZone)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ObsTwilight)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ObsAltitude)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(679, 471)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(679, 471)
        Me.Name = "Observatory"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Site"
        Me.ToolTip1.SetToolTip(Me, "Establish the parameters for your site")
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.ObsAltitude, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ObsTwilight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ObsZone, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.LatDegs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LatMins, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LatSecs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LngSecs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LngMins, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LngDegs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HorizGraph, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AzPosn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ElPosn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.UseScope.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Latitude_N As System.Windows.Forms.RadioButton
    Friend WithEvents Latitude_S As System.Windows.Forms.RadioButton
    Friend WithEvents Longitude_E As System.Windows.Forms.RadioButton
    Friend WithEvents Longitude_W As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ObsAltitude As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ObsTwilight As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ObsZone As System.Windows.Forms.NumericUpDown
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ObsDST As System.Windows.Forms.CheckBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents LoadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowUT As System.Windows.Forms.CheckBox
    Friend WithEvents LatDegs As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LatSecs As System.Windows.Forms.NumericUpDown
    Friend WithEvents LatMins As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents LngSecs As System.Windows.Forms.NumericUpDown
    Friend WithEvents LngMins As System.Windows.Forms.NumericUpDown
    Friend WithEvents LngDegs As System.Windows.Forms.NumericUpDown
    Friend WithEvents HorizGraph As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents ElPosn As System.Windows.Forms.NumericUpDown
    Friend WithEvents AzPosn As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ClearButton As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Start_Scope As System.Windows.Forms.Button
    Friend WithEvents Stop_Scope As System.Windows.Forms.Button
    Friend WithEvents SkyImport As System.Windows.Forms.Button
    Friend WithEvents SkyExport As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents UseScope As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
