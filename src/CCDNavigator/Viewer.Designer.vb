Namespace CCDNavigator
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Viewer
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
        Me.components = New System.ComponentModel.Container
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea
        Dim CustomLabel1 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Viewer))
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series
        Me.PhotoCredit = New System.Windows.Forms.Label
        Me.TargetImage = New System.Windows.Forms.PictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.T5 = New System.Windows.Forms.Label
        Me.T4 = New System.Windows.Forms.Label
        Me.T3 = New System.Windows.Forms.Label
        Me.T2 = New System.Windows.Forms.Label
        Me.T1 = New System.Windows.Forms.Label
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart
        Me.OppositionGUI = New System.Windows.Forms.Label
        Me.SunSet = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.SunRise = New System.Windows.Forms.Label
        Me.StartLabel = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.SessTime = New System.Windows.Forms.Label
        Me.MoonInfo = New System.Windows.Forms.TextBox
        Me.Plan_Button = New System.Windows.Forms.Button
        Me.FAV_Button = New System.Windows.Forms.Button
        Me.Aliases = New System.Windows.Forms.TextBox
        Me.RA = New System.Windows.Forms.TextBox
        Me.DC = New System.Windows.Forms.TextBox
        Me.From = New System.Windows.Forms.TextBox
        Me.UUntil = New System.Windows.Forms.TextBox
        Me.Transit = New System.Windows.Forms.TextBox
        Me.Duration = New System.Windows.Forms.TextBox
        Me.PA = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label11 = New System.Windows.Forms.Label
        Me.TSize = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Mag = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Type = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Cnstln = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Dscrptn = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.ThumbSize = New System.Windows.Forms.Label
        Me.ElevInfo = New System.Windows.Forms.TextBox
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.Sky6ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShowObjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SlewDirectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SlewViaStarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InFOVToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SIMBADToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DSSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        CType(Me.TargetImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PhotoCredit
        '
        Me.PhotoCredit.AutoSize = True
        Me.PhotoCredit.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PhotoCredit.Location = New System.Drawing.Point(6, 193)
        Me.PhotoCredit.Name = "PhotoCredit"
        Me.PhotoCredit.Size = New System.Drawing.Size(155, 13)
        Me.PhotoCredit.TabIndex = 32
        Me.PhotoCredit.Text = "Image Courtesy of Alex Morgan"
        Me.ToolTip1.SetToolTip(Me.PhotoCredit, "The contributor of the thumbnail. Thanks!")
        '
        'TargetImage
        '
        Me.TargetImage.BackColor = System.Drawing.Color.Black
        Me.TargetImage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TargetImage.Location = New System.Drawing.Point(9, 52)
        Me.TargetImage.Name = "TargetImage"
        Me.TargetImage.Size = New System.Drawing.Size(200, 133)
        Me.TargetImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.TargetImage.TabIndex = 31
        Me.TargetImage.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.LightGray
        Me.Label2.Location = New System.Drawing.Point(339, 375)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "Dark End"
        Me.ToolTip1.SetToolTip(Me.Label2, "Ending time of darkness")
        '
        'T5
        '
        Me.T5.AutoSize = True
        Me.T5.BackColor = System.Drawing.Color.LightGray
        Me.T5.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.T5.Location = New System.Drawing.Point(349, 357)
        Me.T5.Name = "T5"
        Me.T5.Size = New System.Drawing.Size(34, 13)
        Me.T5.TabIndex = 24
        Me.T5.Text = "05:40"
        Me.ToolTip1.SetToolTip(Me.T5, "Ending time of darkness")
        '
        'T4
        '
        Me.T4.AutoSize = True
        Me.T4.BackColor = System.Drawing.Color.LightGray
        Me.T4.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.T4.Location = New System.Drawing.Point(279, 357)
        Me.T4.Name = "T4"
        Me.T4.Size = New System.Drawing.Size(34, 13)
        Me.T4.TabIndex = 23
        Me.T4.Text = "03:22"
        Me.ToolTip1.SetToolTip(Me.T4, "Last quarter point time of darkness")
        '
        'T3
        '
        Me.T3.AutoSize = True
        Me.T3.BackColor = System.Drawing.Color.LightGray
        Me.T3.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.T3.Location = New System.Drawing.Point(204, 357)
        Me.T3.Name = "T3"
        Me.T3.Size = New System.Drawing.Size(34, 13)
        Me.T3.TabIndex = 22
        Me.T3.Text = "00:36"
        Me.ToolTip1.SetToolTip(Me.T3, "Mid-point time of darkness")
        '
        'T2
        '
        Me.T2.AutoSize = True
        Me.T2.BackColor = System.Drawing.Color.LightGray
        Me.T2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.T2.Location = New System.Drawing.Point(131, 357)
        Me.T2.Name = "T2"
        Me.T2.Size = New System.Drawing.Size(34, 13)
        Me.T2.TabIndex = 21
        Me.T2.Text = "21:43"
        Me.ToolTip1.SetToolTip(Me.T2, "Quarter point time of darkness")
        '
        'T1
        '
        Me.T1.AutoSize = True
        Me.T1.BackColor = System.Drawing.Color.LightGray
        Me.T1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.T1.Location = New System.Drawing.Point(57, 357)
        Me.T1.Name = "T1"
        Me.T1.Size = New System.Drawing.Size(34, 13)
        Me.T1.TabIndex = 20
        Me.T1.Text = "19:38"
        Me.ToolTip1.SetToolTip(Me.T1, "Starting time of darkness")
        '
        'Chart1
        '
        Me.Chart1.BackColor = System.Drawing.Color.LightGray
        Me.Chart1.BorderlineColor = System.Drawing.Color.Black
        Me.Chart1.BorderlineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea1.AxisX.Crossing = -1.7976931348623157E+308
        CustomLabel1.Text = "19:30"
        ChartArea1.AxisX.CustomLabels.Add(CustomLabel1)
        ChartArea1.AxisX.IsMarginVisible = False
        ChartArea1.AxisX.Title = "Session Time"
        ChartArea1.AxisY.Interval = 15
        ChartArea1.AxisY.Maximum = 90
        ChartArea1.AxisY.Minimum = 0
        ChartArea1.AxisY.Title = "Elevation Degrees"
        ChartArea1.Name = "Default"
        Me.Chart1.ChartAreas.Add(ChartArea1)
        Legend1.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend1)
        Me.Chart1.Location = New System.Drawing.Point(9, 215)
        Me.Chart1.Margin = New System.Windows.Forms.Padding(0)
        Me.Chart1.Name = "Chart1"
        Series1.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        Series1.ChartArea = "Default"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series1.Color = System.Drawing.Color.Blue
        Series1.Legend = "Legend1"
        Series1.LegendText = "Target"
        Series1.MarkerColor = System.Drawing.Color.Blue
        Series1.MarkerSize = 3
        Series1.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Square
        Series1.Name = "Target"
        Series2.ChartArea = "Default"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series2.Color = System.Drawing.Color.Red
        Series2.IsVisibleInLegend = False
        Series2.Legend = "Legend1"
        Series2.MarkerColor = System.Drawing.Color.Black
        Series2.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Square
        Series2.Name = "Transit"
        Series3.ChartArea = "Default"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series3.Color = System.Drawing.Color.Tan
        Series3.Legend = "Legend1"
        Series3.MarkerColor = System.Drawing.Color.Tan
        Series3.MarkerSize = 3
        Series3.Name = "Min Elevation"
        Series4.ChartArea = "Default"
        Series4.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series4.Color = System.Drawing.Color.Green
        Series4.Legend = "Legend1"
        Series4.LegendText = "Horizon"
        Series4.MarkerColor = System.Drawing.Color.Green
        Series4.MarkerSize = 3
        Series4.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Square
        Series4.Name = "Horizon"
        Series5.ChartArea = "Default"
        Series5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series5.Color = System.Drawing.Color.Orange
        Series5.Legend = "Legend1"
        Series5.LegendText = "Moon"
        Series5.MarkerColor = System.Drawing.Color.Orange
        Series5.MarkerSize = 3
        Series5.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Square
        Series5.Name = "Moon"
        Me.Chart1.Series.Add(Series1)
        Me.Chart1.Series.Add(Series2)
        Me.Chart1.Series.Add(Series3)
        Me.Chart1.Series.Add(Series4)
        Me.Chart1.Series.Add(Series5)
        Me.Chart1.Size = New System.Drawing.Size(504, 188)
        Me.Chart1.TabIndex = 19
        Me.Chart1.Text = "Transit and Availability"
        Me.ToolTip1.SetToolTip(Me.Chart1, "Graph showing Elevation of the Target and Moon during the session")
        '
        'OppositionGUI
        '
        Me.OppositionGUI.AutoSize = True
        Me.OppositionGUI.Location = New System.Drawing.Point(215, 83)
        Me.OppositionGUI.Name = "OppositionGUI"
        Me.OppositionGUI.Size = New System.Drawing.Size(138, 13)
        Me.OppositionGUI.TabIndex = 36
        Me.OppositionGUI.Text = "Opposition on 12//30/2010"
        Me.ToolTip1.SetToolTip(Me.OppositionGUI, "Date when the target is opposite the Sun which is the best date for a session")
        '
        'SunSet
        '
        Me.SunSet.AutoSize = True
        Me.SunSet.BackColor = System.Drawing.Color.LightGray
        Me.SunSet.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.SunSet.Location = New System.Drawing.Point(14, 357)
        Me.SunSet.Name = "SunSet"
        Me.SunSet.Size = New System.Drawing.Size(34, 13)
        Me.SunSet.TabIndex = 37
        Me.SunSet.Text = "19:35"
        Me.ToolTip1.SetToolTip(Me.SunSet, "Time of Sunset")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.LightGray
        Me.Label4.Location = New System.Drawing.Point(395, 375)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 13)
        Me.Label4.TabIndex = 38
        Me.Label4.Text = "Sunrise"
        Me.ToolTip1.SetToolTip(Me.Label4, "Time of Sunrise")
        '
        'SunRise
        '
        Me.SunRise.AutoSize = True
        Me.SunRise.BackColor = System.Drawing.Color.LightGray
        Me.SunRise.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.SunRise.Location = New System.Drawing.Point(398, 357)
        Me.SunRise.Name = "SunRise"
        Me.SunRise.Size = New System.Drawing.Size(34, 13)
        Me.SunRise.TabIndex = 39
        Me.SunRise.Text = "05:31"
        Me.ToolTip1.SetToolTip(Me.SunRise, "Time of Sunrise")
        '
        'StartLabel
        '
        Me.StartLabel.AutoSize = True
        Me.StartLabel.BackColor = System.Drawing.Color.LightGray
        Me.StartLabel.Location = New System.Drawing.Point(58, 375)
        Me.StartLabel.Name = "StartLabel"
        Me.StartLabel.Size = New System.Drawing.Size(55, 13)
        Me.StartLabel.TabIndex = 40
        Me.StartLabel.Text = "Dark Start"
        Me.ToolTip1.SetToolTip(Me.StartLabel, "Starting time of darkness")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.LightGray
        Me.Label5.Location = New System.Drawing.Point(12, 375)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 13)
        Me.Label5.TabIndex = 41
        Me.Label5.Text = "Sunset"
        Me.ToolTip1.SetToolTip(Me.Label5, "Time of Sunset")
        '
        'SessTime
        '
        Me.SessTime.AutoSize = True
        Me.SessTime.BackColor = System.Drawing.Color.LightGray
        Me.SessTime.Location = New System.Drawing.Point(254, 381)
        Me.SessTime.Name = "SessTime"
        Me.SessTime.Size = New System.Drawing.Size(64, 13)
        Me.SessTime.TabIndex = 42
        Me.SessTime.Text = "(6 hrs 7 min)"
        Me.ToolTip1.SetToolTip(Me.SessTime, "Session duration in hours and minutes")
        '
        'MoonInfo
        '
        Me.MoonInfo.BackColor = System.Drawing.Color.LightGray
        Me.MoonInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MoonInfo.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.MoonInfo.Location = New System.Drawing.Point(369, 313)
        Me.MoonInfo.Multiline = True
        Me.MoonInfo.Name = "MoonInfo"
        Me.MoonInfo.ReadOnly = True
        Me.MoonInfo.Size = New System.Drawing.Size(139, 46)
        Me.MoonInfo.TabIndex = 43
        Me.MoonInfo.TabStop = False
        Me.MoonInfo.Text = "Waxing Moon (34%)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Rises Tomorrow 02:33" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "73 degs from NGC7331"
        Me.MoonInfo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.MoonInfo, "Lunar Information")
        '
        'Plan_Button
        '
        Me.Plan_Button.Location = New System.Drawing.Point(365, 160)
        Me.Plan_Button.Name = "Plan_Button"
        Me.Plan_Button.Size = New System.Drawing.Size(148, 23)
        Me.Plan_Button.TabIndex = 1
        Me.Plan_Button.Text = "Add to Session"
        Me.ToolTip1.SetToolTip(Me.Plan_Button, "Add this target to the session")
        Me.Plan_Button.UseVisualStyleBackColor = True
        '
        'FAV_Button
        '
        Me.FAV_Button.Location = New System.Drawing.Point(365, 183)
        Me.FAV_Button.Name = "FAV_Button"
        Me.FAV_Button.Size = New System.Drawing.Size(148, 23)
        Me.FAV_Button.TabIndex = 2
        Me.FAV_Button.Text = "Add to Favorites"
        Me.ToolTip1.SetToolTip(Me.FAV_Button, "Add (or remove) this target to (or from) the Favorites list")
        Me.FAV_Button.UseVisualStyleBackColor = True
        '
        'Aliases
        '
        Me.Aliases.BackColor = System.Drawing.SystemColors.Control
        Me.Aliases.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Aliases.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Aliases.Location = New System.Drawing.Point(259, 30)
        Me.Aliases.Name = "Aliases"
        Me.Aliases.ReadOnly = True
        Me.Aliases.Size = New System.Drawing.Size(254, 13)
        Me.Aliases.TabIndex = 49
        Me.Aliases.TabStop = False
        Me.Aliases.Text = "Aliases:"
        Me.ToolTip1.SetToolTip(Me.Aliases, "Other names by which the target is known")
        Me.Aliases.WordWrap = False
        '
        'RA
        '
        Me.RA.BackColor = System.Drawing.SystemColors.Control
        Me.RA.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RA.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.RA.Location = New System.Drawing.Point(276, 162)
        Me.RA.Name = "RA"
        Me.RA.ReadOnly = True
        Me.RA.Size = New System.Drawing.Size(83, 13)
        Me.RA.TabIndex = 50
        Me.RA.TabStop = False
        Me.RA.Text = "10:15:33"
        Me.RA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.RA, "Right Ascension of the target in hours, minutes and seconds")
        '
        'DC
        '
        Me.DC.BackColor = System.Drawing.SystemColors.Control
        Me.DC.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DC.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.DC.Location = New System.Drawing.Point(276, 179)
        Me.DC.Name = "DC"
        Me.DC.ReadOnly = True
        Me.DC.Size = New System.Drawing.Size(83, 13)
        Me.DC.TabIndex = 51
        Me.DC.TabStop = False
        Me.DC.Text = "+12:24:43"
        Me.DC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.DC, "Declination of the target in degrees, minutes and seconds")
        '
        'From
        '
        Me.From.BackColor = System.Drawing.SystemColors.Control
        Me.From.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.From.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.From.Location = New System.Drawing.Point(460, 105)
        Me.From.Name = "From"
        Me.From.ReadOnly = True
        Me.From.Size = New System.Drawing.Size(48, 13)
        Me.From.TabIndex = 52
        Me.From.TabStop = False
        Me.From.Text = "20:35"
        Me.ToolTip1.SetToolTip(Me.From, "Time of day when the target first meets all selected criteria (start of availabil" & _
                "ity)")
        '
        'UUntil
        '
        Me.UUntil.BackColor = System.Drawing.SystemColors.Control
        Me.UUntil.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.UUntil.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.UUntil.Location = New System.Drawing.Point(460, 121)
        Me.UUntil.Name = "UUntil"
        Me.UUntil.ReadOnly = True
        Me.UUntil.Size = New System.Drawing.Size(48, 13)
        Me.UUntil.TabIndex = 53
        Me.UUntil.TabStop = False
        Me.UUntil.Text = "05:32"
        Me.ToolTip1.SetToolTip(Me.UUntil, "Time of day when the target no longer meets all selected criteria (end of availab" & _
                "ility)")
        '
        'Transit
        '
        Me.Transit.BackColor = System.Drawing.SystemColors.Control
        Me.Transit.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Transit.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Transit.Location = New System.Drawing.Point(460, 138)
        Me.Transit.Name = "Transit"
        Me.Transit.ReadOnly = True
        Me.Transit.Size = New System.Drawing.Size(48, 13)
        Me.Transit.TabIndex = 54
        Me.Transit.TabStop = False
        Me.Transit.Text = "00:14"
        Me.ToolTip1.SetToolTip(Me.Transit, "Time of day when the target transits the meridian")
        '
        'Duration
        '
        Me.Duration.BackColor = System.Drawing.SystemColors.Control
        Me.Duration.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Duration.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Duration.Location = New System.Drawing.Point(375, 83)
        Me.Duration.Name = "Duration"
        Me.Duration.ReadOnly = True
        Me.Duration.Size = New System.Drawing.Size(137, 13)
        Me.Duration.TabIndex = 55
        Me.Duration.TabStop = False
        Me.Duration.Text = "Available for 10 hrs 59 mins"
        Me.ToolTip1.SetToolTip(Me.Duration, "Duration of target availability in hours and minutes")
        '
        'PA
        '
        Me.PA.BackColor = System.Drawing.SystemColors.Control
        Me.PA.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.PA.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PA.Location = New System.Drawing.Point(276, 196)
        Me.PA.Name = "PA"
        Me.PA.ReadOnly = True
        Me.PA.Size = New System.Drawing.Size(83, 13)
        Me.PA.TabIndex = 57
        Me.PA.TabStop = False
        Me.PA.Text = "120.5"
        Me.PA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.PA, "Position Angle (rotation) of the target in degrees")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(408, 105)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 13)
        Me.Label1.TabIndex = 58
        Me.Label1.Text = "From"
        Me.ToolTip1.SetToolTip(Me.Label1, "Time of day when the target first meets all selected criteria (start of availabil" & _
                "ity)")
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(408, 121)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(28, 13)
        Me.Label6.TabIndex = 59
        Me.Label6.Text = "Until"
        Me.ToolTip1.SetToolTip(Me.Label6, "Time of day when the target no longer meets all selected criteria (end of availab" & _
                "ility)")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(408, 138)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(39, 13)
        Me.Label7.TabIndex = 60
        Me.Label7.Text = "Transit"
        Me.ToolTip1.SetToolTip(Me.Label7, "Time of day when the target transits the meridian")
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(250, 162)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(22, 13)
        Me.Label8.TabIndex = 61
        Me.Label8.Text = "RA"
        Me.ToolTip1.SetToolTip(Me.Label8, "Right Ascension of the target in hours, minutes and seconds")
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(250, 179)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 13)
        Me.Label9.TabIndex = 62
        Me.Label9.Text = "DEC"
        Me.ToolTip1.SetToolTip(Me.Label9, "Declination of the target in degrees, minutes and seconds")
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(250, 196)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(21, 13)
        Me.Label10.TabIndex = 63
        Me.Label10.Text = "PA"
        Me.ToolTip1.SetToolTip(Me.Label10, "Position Angle (rotation) of the target in degrees")
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(249, 121)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(27, 13)
        Me.Label11.TabIndex = 65
        Me.Label11.Text = "Size"
        Me.ToolTip1.SetToolTip(Me.Label11, "Size of the target in arcminutes")
        '
        'TSize
        '
        Me.TSize.BackColor = System.Drawing.SystemColors.Control
        Me.TSize.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TSize.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TSize.Location = New System.Drawing.Point(272, 121)
        Me.TSize.Name = "TSize"
        Me.TSize.ReadOnly = True
        Me.TSize.Size = New System.Drawing.Size(87, 13)
        Me.TSize.TabIndex = 64
        Me.TSize.TabStop = False
        Me.TSize.Text = "10.4'"
        Me.TSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TSize, "Size of the target in arcminutes")
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(249, 138)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(28, 13)
        Me.Label12.TabIndex = 67
        Me.Label12.Text = "Mag"
        Me.ToolTip1.SetToolTip(Me.Label12, "Brightness of the target in magnitudes")
        '
        'Mag
        '
        Me.Mag.BackColor = System.Drawing.SystemColors.Control
        Me.Mag.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Mag.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Mag.Location = New System.Drawing.Point(272, 138)
        Me.Mag.Name = "Mag"
        Me.Mag.ReadOnly = True
        Me.Mag.Size = New System.Drawing.Size(87, 13)
        Me.Mag.TabIndex = 66
        Me.Mag.TabStop = False
        Me.Mag.Text = "5.4"
        Me.Mag.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Mag, "Brightness of the target in magnitudes")
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(249, 105)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(31, 13)
        Me.Label13.TabIndex = 69
        Me.Label13.Text = "Type"
        Me.ToolTip1.SetToolTip(Me.Label13, resources.GetString("Label13.ToolTip"))
        '
        'Type
        '
        Me.Type.BackColor = System.Drawing.SystemColors.Control
        Me.Type.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Type.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Type.Location = New System.Drawing.Point(272, 105)
        Me.Type.Name = "Type"
        Me.Type.ReadOnly = True
        Me.Type.Size = New System.Drawing.Size(87, 13)
        Me.Type.TabIndex = 68
        Me.Type.TabStop = False
        Me.Type.Text = "Galaxy"
        Me.Type.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Type, resources.GetString("Type.ToolTip"))
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(214, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 13)
        Me.Label3.TabIndex = 71
        Me.Label3.Text = "Constellation"
        Me.ToolTip1.SetToolTip(Me.Label3, "Constellation where the target is located")
        '
        'Cnstln
        '
        Me.Cnstln.BackColor = System.Drawing.SystemColors.Control
        Me.Cnstln.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Cnstln.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Cnstln.Location = New System.Drawing.Point(291, 65)
        Me.Cnstln.Name = "Cnstln"
        Me.Cnstln.ReadOnly = True
        Me.Cnstln.Size = New System.Drawing.Size(43, 13)
        Me.Cnstln.TabIndex = 72
        Me.Cnstln.TabStop = False
        Me.Cnstln.Text = "Peg"
        Me.Cnstln.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Cnstln, "Constellation where the target is located")
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(215, 46)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(63, 13)
        Me.Label14.TabIndex = 74
        Me.Label14.Text = "Description:"
        Me.ToolTip1.SetToolTip(Me.Label14, "Dreyer, Hubble or De Vaucouleurs description of the target")
        '
        'Dscrptn
        '
        Me.Dscrptn.BackColor = System.Drawing.SystemColors.Control
        Me.Dscrptn.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Dscrptn.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Dscrptn.Location = New System.Drawing.Point(281, 46)
        Me.Dscrptn.Name = "Dscrptn"
        Me.Dscrptn.ReadOnly = True
        Me.Dscrptn.Size = New System.Drawing.Size(232, 13)
        Me.Dscrptn.TabIndex = 73
        Me.Dscrptn.TabStop = False
        Me.Dscrptn.Text = "Galaxy"
        Me.ToolTip1.SetToolTip(Me.Dscrptn, "Dreyer, Hubble or De Vaucouleurs description of the target")
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(215, 30)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(43, 13)
        Me.Label15.TabIndex = 75
        Me.Label15.Text = "Aliases:"
        Me.ToolTip1.SetToolTip(Me.Label15, "Other names by which the target is known")
        '
        'ThumbSize
        '
        Me.ThumbSize.AutoSize = True
        Me.ThumbSize.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.ThumbSize.Location = New System.Drawing.Point(6, 33)
        Me.ThumbSize.Name = "ThumbSize"
        Me.ThumbSize.Size = New System.Drawing.Size(34, 13)
        Me.ThumbSize.TabIndex = 76
        Me.ThumbSize.Text = "5' x 7'"
        Me.ToolTip1.SetToolTip(Me.ThumbSize, "Field-Of-View size for this image")
        '
        'ElevInfo
        '
        Me.ElevInfo.BackColor = System.Drawing.Color.LightGray
        Me.ElevInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ElevInfo.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.ElevInfo.Location = New System.Drawing.Point(369, 293)
        Me.ElevInfo.Name = "ElevInfo"
        Me.ElevInfo.ReadOnly = True
        Me.ElevInfo.Size = New System.Drawing.Size(139, 13)
        Me.ElevInfo.TabIndex = 77
        Me.ElevInfo.TabStop = False
        Me.ElevInfo.Text = "73 degs Max Elev"
        Me.ElevInfo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.ElevInfo, "Lunar Information")
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Sky6ToolStripMenuItem, Me.InFOVToolStripMenuItem, Me.SIMBADToolStripMenuItem, Me.DSSToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.MenuStrip1.Size = New System.Drawing.Size(524, 24)
        Me.MenuStrip1.TabIndex = 70
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'Sky6ToolStripMenuItem
        '
        Me.Sky6ToolStripMenuItem.DoubleClickEnabled = True
        Me.Sky6ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowObjectToolStripMenuItem, Me.SlewDirectToolStripMenuItem, Me.SlewViaStarToolStripMenuItem})
        Me.Sky6ToolStripMenuItem.Name = "Sky6ToolStripMenuItem"
        Me.Sky6ToolStripMenuItem.ShowShortcutKeys = False
        Me.Sky6ToolStripMenuItem.Size = New System.Drawing.Size(43, 20)
        Me.Sky6ToolStripMenuItem.Text = "Sky6"
        '
        'ShowObjectToolStripMenuItem
        '
        Me.ShowObjectToolStripMenuItem.Name = "ShowObjectToolStripMenuItem"
        Me.ShowObjectToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.ShowObjectToolStripMenuItem.Text = "Show Object"
        '
        'SlewDirectToolStripMenuItem
        '
        Me.SlewDirectToolStripMenuItem.Name = "SlewDirectToolStripMenuItem"
        Me.SlewDirectToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.SlewDirectToolStripMenuItem.Text = "Slew Direct"
        '
        'SlewViaStarToolStripMenuItem
        '
        Me.SlewViaStarToolStripMenuItem.Name = "SlewViaStarToolStripMenuItem"
        Me.SlewViaStarToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.SlewViaStarToolStripMenuItem.Text = "Slew via Star"
        '
        'InFOVToolStripMenuItem
        '
        Me.InFOVToolStripMenuItem.AutoToolTip = True
        Me.InFOVToolStripMenuItem.Name = "InFOVToolStripMenuItem"
        Me.InFOVToolStripMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.InFOVToolStripMenuItem.Text = "In FOV"
        Me.InFOVToolStripMenuItem.ToolTipText = "See a list of all objects within your Field-Of-View"
        '
        'SIMBADToolStripMenuItem
        '
        Me.SIMBADToolStripMenuItem.AutoToolTip = True
        Me.SIMBADToolStripMenuItem.Name = "SIMBADToolStripMenuItem"
        Me.SIMBADToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.SIMBADToolStripMenuItem.Text = "SIMBAD"
        Me.SIMBADToolStripMenuItem.ToolTipText = "Retrieve scientific articles about this target"
        '
        'DSSToolStripMenuItem
        '
        Me.DSSToolStripMenuItem.AutoToolTip = True
        Me.DSSToolStripMenuItem.Name = "DSSToolStripMenuItem"
        Me.DSSToolStripMenuItem.Size = New System.Drawing.Size(57, 20)
        Me.DSSToolStripMenuItem.Text = "Preview"
        Me.DSSToolStripMenuItem.ToolTipText = "Retrieve an image from NASA's SkyView for your Field-Of-View, position and rotati" & _
            "on angle"
        '
        'Viewer
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(524, 412)
        Me.Controls.Add(Me.ElevInfo)
        Me.Controls.Add(Me.ThumbSize)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Dscrptn)
        Me.Controls.Add(Me.Cnstln)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Type)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Mag)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TSize)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PA)
        Me.Controls.Add(Me.Duration)
        Me.Controls.Add(Me.Transit)
        Me.Controls.Add(Me.UUntil)
        Me.Controls.Add(Me.From)
        Me.Controls.Add(Me.DC)
        Me.Controls.Add(Me.RA)
        Me.Controls.Add(Me.Aliases)
        Me.Controls.Add(Me.FAV_Button)
        Me.Controls.Add(Me.Plan_Button)
        Me.Controls.Add(Me.MoonInfo)
        Me.Controls.Add(Me.SessTime)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.StartLabel)
        Me.Controls.Add(Me.SunRise)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.SunSet)
        Me.Controls.Add(Me.OppositionGUI)
        Me.Controls.Add(Me.PhotoCredit)
        Me.Controls.Add(Me.TargetImage)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.T5)
        Me.Controls.Add(Me.T4)
        Me.Controls.Add(Me.T3)
        Me.Controls.Add(Me.T2)
        Me.Controls.Add(Me.T1)
        Me.Controls.Add(Me.Chart1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(530, 444)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(530, 444)
        Me.Name = "Viewer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me.TargetImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PhotoCredit As System.Windows.Forms.Label
    Friend WithEvents TargetImage As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents T5 As System.Windows.Forms.Label
    Friend WithEvents T4 As System.Windows.Forms.Label
    Friend WithEvents T3 As System.Windows.Forms.Label
    Friend WithEvents T2 As System.Windows.Forms.Label
    Friend WithEvents T1 As System.Windows.Forms.Label
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents OppositionGUI As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents SunSet As System.Windows.Forms.Label
    Friend WithEvents SunRise As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents StartLabel As System.Windows.Forms.Label
    Friend WithEvents SessTime As System.Windows.Forms.Label
    Friend WithEvents MoonInfo As System.Windows.Forms.TextBox
    Friend WithEvents Plan_Button As System.Windows.Forms.Button
    Friend WithEvents FAV_Button As System.Windows.Forms.Button
    Friend WithEvents DC As System.Windows.Forms.TextBox
    Friend WithEvents RA As System.Windows.Forms.TextBox
    Friend WithEvents Aliases As System.Windows.Forms.TextBox
    Friend WithEvents From As System.Windows.Forms.TextBox
    Friend WithEvents Transit As System.Windows.Forms.TextBox
    Friend WithEvents UUntil As System.Windows.Forms.TextBox
    Friend WithEvents Duration As System.Windows.Forms.TextBox
    Friend WithEvents PA As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TSize As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Mag As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Type As System.Windows.Forms.TextBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents DSSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SIMBADToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InFOVToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Cnstln As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Dscrptn As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ThumbSize As System.Windows.Forms.Label
    Friend WithEvents ElevInfo As System.Windows.Forms.TextBox
    Friend WithEvents Sky6ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SlewDirectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SlewViaStarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowObjectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
