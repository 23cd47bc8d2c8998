Namespace CCDNavigator
Partial Class Session
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea
        Dim CustomLabel1 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel
        Dim CustomLabel2 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend
        Dim resources As System.ComponentModel.ComponentResourceManager
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series
        Dim Series6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series
        Dim Series7 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series
        Dim Series8 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series
        resources = New System.ComponentModel.ComponentResourceManager(GetType(Session))
        Me.OK_Button = New System.Windows.Forms.Button
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.PageControl = New System.Windows.Forms.GroupBox
        Me.FindButton = New System.Windows.Forms.Button
        Me.PageUp = New System.Windows.Forms.Button
        Me.RowFirst = New System.Windows.Forms.Button
        Me.PageDown = New System.Windows.Forms.Button
        Me.RowLast = New System.Windows.Forms.Button
        Me.ListStatus = New System.Windows.Forms.Label
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.ViewToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ExportToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ClearToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LoadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ClearToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.InitializeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CloseAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SessTime = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.StartLabel = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.T5 = New System.Windows.Forms.Label
        Me.T4 = New System.Windows.Forms.Label
        Me.T3 = New System.Windows.Forms.Label
        Me.T2 = New System.Windows.Forms.Label
        Me.T1 = New System.Windows.Forms.Label
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart
        Me.FCT0 = New System.Windows.Forms.NumericUpDown
        Me.FCT1 = New System.Windows.Forms.NumericUpDown
        Me.FCT2 = New System.Windows.Forms.NumericUpDown
        Me.FCT3 = New System.Windows.Forms.NumericUpDown
        Me.FCT4 = New System.Windows.Forms.NumericUpDown
        Me.FCL0 = New System.Windows.Forms.Label
        Me.FCL1 = New System.Windows.Forms.Label
        Me.FCL2 = New System.Windows.Forms.Label
        Me.FCL3 = New System.Windows.Forms.Label
        Me.FCL4 = New System.Windows.Forms.Label
        Me.FCL9 = New System.Windows.Forms.Label
        Me.FCL8 = New System.Windows.Forms.Label
        Me.FCL7 = New System.Windows.Forms.Label
        Me.FCL6 = New System.Windows.Forms.Label
        Me.FCL5 = New System.Windows.Forms.Label
        Me.FCT9 = New System.Windows.Forms.NumericUpDown
        Me.FCT8 = New System.Windows.Forms.NumericUpDown
        Me.FCT7 = New System.Windows.Forms.NumericUpDown
        Me.FCT6 = New System.Windows.Forms.NumericUpDown
        Me.FCT5 = New System.Windows.Forms.NumericUpDown
        Me.FrameCounts = New System.Windows.Forms.GroupBox
        Me.UseStartDelay = New System.Windows.Forms.CheckBox
        Me.StartDelay = New System.Windows.Forms.NumericUpDown
        Me.Cycles = New System.Windows.Forms.Label
        Me.CamAdjust = New System.Windows.Forms.Button
        Me.CycleCount = New System.Windows.Forms.NumericUpDown
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PageControl.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FCT0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FCT1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FCT2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FCT3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FCT4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FCT9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FCT8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FCT7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FCT6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FCT5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameCounts.SuspendLayout()
        CType(Me.StartDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CycleCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(354, 524)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        Me.ToolTip1.SetToolTip(Me.OK_Button, "Return to the main menu")
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.Black
        Me.PictureBox5.Location = New System.Drawing.Point(339, 132)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(75, 50)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox5.TabIndex = 21
        Me.PictureBox5.TabStop = False
        Me.PictureBox5.Tag = "4"
        Me.ToolTip1.SetToolTip(Me.PictureBox5, "Click to see frame counts and other information for this target")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Location = New System.Drawing.Point(337, 118)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 13)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Label5"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.Black
        Me.PictureBox4.Location = New System.Drawing.Point(258, 132)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(75, 50)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox4.TabIndex = 19
        Me.PictureBox4.TabStop = False
        Me.PictureBox4.Tag = "3"
        Me.ToolTip1.SetToolTip(Me.PictureBox4, "Click to see frame counts and other information for this target")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Location = New System.Drawing.Point(256, 118)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(39, 13)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Label4"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Black
        Me.PictureBox3.Location = New System.Drawing.Point(177, 132)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(75, 50)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox3.TabIndex = 17
        Me.PictureBox3.TabStop = False
        Me.PictureBox3.Tag = "2"
        Me.ToolTip1.SetToolTip(Me.PictureBox3, "Click to see frame counts and other information for this target")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Location = New System.Drawing.Point(175, 118)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Label3"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Black
        Me.PictureBox2.Location = New System.Drawing.Point(96, 132)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(75, 50)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 15
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Tag = "1"
        Me.ToolTip1.SetToolTip(Me.PictureBox2, "Click to see frame counts and other information for this target")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Location = New System.Drawing.Point(94, 118)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 13)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Label2"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Black
        Me.PictureBox1.Location = New System.Drawing.Point(15, 132)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(75, 50)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 13
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Tag = "0"
        Me.ToolTip1.SetToolTip(Me.PictureBox1, "Click to see frame counts and other information for this target")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(13, 118)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Label1"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PageControl
        '
        Me.PageControl.Controls.Add(Me.FindButton)
        Me.PageControl.Controls.Add(Me.PageUp)
        Me.PageControl.Controls.Add(Me.RowFirst)
        Me.PageControl.Controls.Add(Me.PageDown)
        Me.PageControl.Controls.Add(Me.RowLast)
        Me.PageControl.Location = New System.Drawing.Point(9, 57)
        Me.PageControl.Name = "PageControl"
        Me.PageControl.Size = New System.Drawing.Size(415, 52)
        Me.PageControl.TabIndex = 52
        Me.PageControl.TabStop = False
        Me.PageControl.Text = "Page"
        '
        'FindButton
        '
        Me.FindButton.BackColor = System.Drawing.Color.GhostWhite
        Me.FindButton.Location = New System.Drawing.Point(329, 19)
        Me.FindButton.Name = "FindButton"
        Me.FindButton.Size = New System.Drawing.Size(75, 23)
        Me.FindButton.TabIndex = 5
        Me.FindButton.Text = "Find"
        Me.ToolTip1.SetToolTip(Me.FindButton, "Locate a particular target in the session plan")
        Me.FindButton.UseVisualStyleBackColor = False
        '
        'PageUp
        '
        Me.PageUp.BackColor = System.Drawing.Color.GhostWhite
        Me.PageUp.Location = New System.Drawing.Point(167, 19)
        Me.PageUp.Name = "PageUp"
        Me.PageUp.Size = New System.Drawing.Size(75, 23)
        Me.PageUp.TabIndex = 3
        Me.PageUp.Text = "Previous"
        Me.ToolTip1.SetToolTip(Me.PageUp, "Go to the previous page of targets in the session plan")
        Me.PageUp.UseVisualStyleBackColor = False
        '
        'RowFirst
        '
        Me.RowFirst.BackColor = System.Drawing.Color.GhostWhite
        Me.RowFirst.Location = New System.Drawing.Point(5, 19)
        Me.RowFirst.Name = "RowFirst"
        Me.RowFirst.Size = New System.Drawing.Size(75, 23)
        Me.RowFirst.TabIndex = 1
        Me.RowFirst.Text = "First"
        Me.ToolTip1.SetToolTip(Me.RowFirst, "Go to the first page of targets in the session plan")
        Me.RowFirst.UseVisualStyleBackColor = False
        '
        'PageDown
        '
        Me.PageDown.BackColor = System.Drawing.Color.GhostWhite
        Me.PageDown.Location = New System.Drawing.Point(87, 19)
        Me.PageDown.Name = "PageDown"
        Me.PageDown.Size = New System.Drawing.Size(75, 23)
        Me.PageDown.TabIndex = 4
        Me.PageDown.Text = "Next"
        Me.ToolTip1.SetToolTip(Me.PageDown, "Go to the next page of targets in the session plan")
        Me.PageDown.UseVisualStyleBackColor = False
        '
        'RowLast
        '
        Me.RowLast.BackColor = System.Drawing.Color.GhostWhite
        Me.RowLast.Location = New System.Drawing.Point(248, 19)
        Me.RowLast.Name = "RowLast"
        Me.RowLast.Size = New System.Drawing.Size(75, 23)
        Me.RowLast.TabIndex = 2
        Me.RowLast.Text = "Last"
        Me.ToolTip1.SetToolTip(Me.RowLast, "Go to the last page of targets in the session plan")
        Me.RowLast.UseVisualStyleBackColor = False
        '
        'ListStatus
        '
        Me.ListStatus.AutoSize = True
        Me.ListStatus.Location = New System.Drawing.Point(11, 34)
        Me.ListStatus.Name = "ListStatus"
        Me.ListStatus.Size = New System.Drawing.Size(137, 13)
        Me.ListStatus.TabIndex = 67
        Me.ListStatus.Text = "99 targets meet your criteria"
        Me.ToolTip1.SetToolTip(Me.ListStatus, "Number of targets to be imaged during the session")
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewToolStripMenuItem2, Me.ExportToolStripMenuItem2, Me.ClearToolStripMenuItem2, Me.SaveToolStripMenuItem, Me.CloseAllToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(434, 24)
        Me.MenuStrip1.TabIndex = 68
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ViewToolStripMenuItem2
        '
        Me.ViewToolStripMenuItem2.Name = "ViewToolStripMenuItem2"
        Me.ViewToolStripMenuItem2.Size = New System.Drawing.Size(42, 20)
        Me.ViewToolStripMenuItem2.Text = "View"
        '
        'ExportToolStripMenuItem2
        '
        Me.ExportToolStripMenuItem2.Name = "ExportToolStripMenuItem2"
        Me.ExportToolStripMenuItem2.Size = New System.Drawing.Size(49, 20)
        Me.ExportToolStripMenuItem2.Text = "Export"
        '
        'ClearToolStripMenuItem2
        '
        Me.ClearToolStripMenuItem2.Name = "ClearToolStripMenuItem2"
        Me.ClearToolStripMenuItem2.Size = New System.Drawing.Size(43, 20)
        Me.ClearToolStripMenuItem2.Text = "Clear"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoadToolStripMenuItem, Me.SaveToolStripMenuItem1, Me.ClearToolStripMenuItem1, Me.InitializeToolStripMenuItem})
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(55, 20)
        Me.SaveToolStripMenuItem.Text = "Targets"
        Me.SaveToolStripMenuItem.ToolTipText = "Save the session plan for acquisition programs"
        '
        'LoadToolStripMenuItem
        '
        Me.LoadToolStripMenuItem.Name = "LoadToolStripMenuItem"
        Me.LoadToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.LoadToolStripMenuItem.Text = "Load"
        '
        'SaveToolStripMenuItem1
        '
        Me.SaveToolStripMenuItem1.Name = "SaveToolStripMenuItem1"
        Me.SaveToolStripMenuItem1.Size = New System.Drawing.Size(182, 22)
        Me.SaveToolStripMenuItem1.Text = "Save"
        '
        'ClearToolStripMenuItem1
        '
        Me.ClearToolStripMenuItem1.Name = "ClearToolStripMenuItem1"
        Me.ClearToolStripMenuItem1.Size = New System.Drawing.Size(182, 22)
        Me.ClearToolStripMenuItem1.Text = "Clear"
        '
        'InitializeToolStripMenuItem
        '
        Me.InitializeToolStripMenuItem.Name = "InitializeToolStripMenuItem"
        Me.InitializeToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.InitializeToolStripMenuItem.Text = "Initialize Frame Counts"
        '
        'CloseAllToolStripMenuItem
        '
        Me.CloseAllToolStripMenuItem.Name = "CloseAllToolStripMenuItem"
        Me.CloseAllToolStripMenuItem.Size = New System.Drawing.Size(59, 20)
        Me.CloseAllToolStripMenuItem.Text = "Close All"
        Me.CloseAllToolStripMenuItem.ToolTipText = "Close all cascaded information windows"
        '
        'SessTime
        '
        Me.SessTime.AutoSize = True
        Me.SessTime.BackColor = System.Drawing.SystemColors.Control
        Me.SessTime.Location = New System.Drawing.Point(178, 324)
        Me.SessTime.Name = "SessTime"
        Me.SessTime.Size = New System.Drawing.Size(64, 13)
        Me.SessTime.TabIndex = 79
        Me.SessTime.Text = "(6 hrs 7 min)"
        Me.ToolTip1.SetToolTip(Me.SessTime, "Session duration for imaging all targets")
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Location = New System.Drawing.Point(102, 324)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 13)
        Me.Label6.TabIndex = 78
        Me.Label6.Text = "Session Time"
        Me.ToolTip1.SetToolTip(Me.Label6, "Session duration for imaging all targets")
        '
        'StartLabel
        '
        Me.StartLabel.AutoSize = True
        Me.StartLabel.BackColor = System.Drawing.SystemColors.Control
        Me.StartLabel.Location = New System.Drawing.Point(7, 324)
        Me.StartLabel.Name = "StartLabel"
        Me.StartLabel.Size = New System.Drawing.Size(55, 13)
        Me.StartLabel.TabIndex = 77
        Me.StartLabel.Text = "Dark Start"
        Me.ToolTip1.SetToolTip(Me.StartLabel, "Starting time of darkness")
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Location = New System.Drawing.Point(269, 324)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(52, 13)
        Me.Label8.TabIndex = 75
        Me.Label8.Text = "Dark End"
        Me.ToolTip1.SetToolTip(Me.Label8, "Ending time of darkness")
        '
        'T5
        '
        Me.T5.AutoSize = True
        Me.T5.BackColor = System.Drawing.SystemColors.Control
        Me.T5.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.T5.Location = New System.Drawing.Point(275, 340)
        Me.T5.Name = "T5"
        Me.T5.Size = New System.Drawing.Size(34, 13)
        Me.T5.TabIndex = 74
        Me.T5.Text = "05:40"
        Me.ToolTip1.SetToolTip(Me.T5, "Ending time of darkness")
        '
        'T4
        '
        Me.T4.AutoSize = True
        Me.T4.BackColor = System.Drawing.SystemColors.Control
        Me.T4.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.T4.Location = New System.Drawing.Point(212, 340)
        Me.T4.Name = "T4"
        Me.T4.Size = New System.Drawing.Size(34, 13)
        Me.T4.TabIndex = 73
        Me.T4.Text = "03:22"
        Me.ToolTip1.SetToolTip(Me.T4, "Last quarter point time of darkness")
        '
        'T3
        '
        Me.T3.AutoSize = True
        Me.T3.BackColor = System.Drawing.SystemColors.Control
        Me.T3.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.T3.Location = New System.Drawing.Point(145, 340)
        Me.T3.Name = "T3"
        Me.T3.Size = New System.Drawing.Size(34, 13)
        Me.T3.TabIndex = 72
        Me.T3.Text = "00:36"
        Me.ToolTip1.SetToolTip(Me.T3, "Mid-point time of darkness")
        '
        'T2
        '
        Me.T2.AutoSize = True
        Me.T2.BackColor = System.Drawing.SystemColors.Control
        Me.T2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.T2.Location = New System.Drawing.Point(77, 340)
        Me.T2.Name = "T2"
        Me.T2.Size = New System.Drawing.Size(34, 13)
        Me.T2.TabIndex = 71
        Me.T2.Text = "21:43"
        Me.ToolTip1.SetToolTip(Me.T2, "Quarter point time of darkness")
        '
        'T1
        '
        Me.T1.AutoSize = True
        Me.T1.BackColor = System.Drawing.SystemColors.Control
        Me.T1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.T1.Location = New System.Drawing.Point(13, 340)
        Me.T1.Name = "T1"
        Me.T1.Size = New System.Drawing.Size(34, 13)
        Me.T1.TabIndex = 70
        Me.T1.Text = "19:38"
        Me.ToolTip1.SetToolTip(Me.T1, "Starting time of darkness")
        '
        'Chart1
        '
        Me.Chart1.BackColor = System.Drawing.Color.LightGray
        Me.Chart1.BorderlineColor = System.Drawing.Color.Black
        Me.Chart1.BorderlineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea1.AlignmentOrientation = System.Windows.Forms.DataVisualization.Charting.AreaAlignmentOrientations.Horizontal
        ChartArea1.AxisX.Crossing = Double.MinValue
        ChartArea1.AxisX.CustomLabels.Add(CustomLabel1)
        ChartArea1.AxisX.IsLabelAutoFit = False
        ChartArea1.AxisX.IsMarginVisible = False
        ChartArea1.AxisX.Title = " "
        ChartArea1.AxisY.CustomLabels.Add(CustomLabel2)
        ChartArea1.AxisY.Interval = 15
        ChartArea1.AxisY.Maximum = 5
        ChartArea1.AxisY.Minimum = 0
        ChartArea1.Name = "Default"
        Me.Chart1.ChartAreas.Add(ChartArea1)
        Legend1.LegendItemOrder = System.Windows.Forms.DataVisualization.Charting.LegendItemOrder.ReversedSeriesOrder
        Legend1.Name = "Legend1"
        Legend1.TableStyle = System.Windows.Forms.DataVisualization.Charting.LegendTableStyle.Tall
        Legend1.Title = "Targets"
        Me.Chart1.Legends.Add(Legend1)
        Me.Chart1.Location = New System.Drawing.Point(9, 355)
        Me.Chart1.Margin = New System.Windows.Forms.Padding(0)
        Me.Chart1.Name = "Chart1"
        Series1.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        Series1.ChartArea = "Default"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series1.Color = System.Drawing.Color.Blue
        Series1.Legend = "Legend1"
        Series1.LegendText = "Target 0"
        Series1.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Square
        Series1.Name = "Target0"
        Series2.ChartArea = "Default"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series2.Color = System.Drawing.Color.Blue
        Series2.Legend = "Legend1"
        Series2.LegendText = "Target 1"
        Series2.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Square
        Series2.Name = "Target1"
        Series3.ChartArea = "Default"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series3.Color = System.Drawing.Color.Blue
        Series3.Legend = "Legend1"
        Series3.LegendText = "Target 2"
        Series3.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Square
        Series3.Name = "Target2"
        Series4.ChartArea = "Default"
        Series4.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series4.Color = System.Drawing.Color.Blue
        Series4.Legend = "Legend1"
        Series4.LegendText = "Target 3"
        Series4.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Square
        Series4.Name = "Target3"
        Series5.ChartArea = "Default"
        Series5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series5.Color = System.Drawing.Color.Blue
        Series5.Legend = "Legend1"
        Series5.LegendText = "Target 4"
        Series5.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Square
        Series5.Name = "Target4"
        Series6.ChartArea = "Default"
        Series6.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series6.Color = System.Drawing.Color.Crimson
        Series6.Legend = "Legend1"
        Series6.MarkerColor = System.Drawing.Color.Red
        Series6.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Square
        Series6.Name = "Obstruction"
        Series7.ChartArea = "Default"
        Series7.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series7.Color = System.Drawing.Color.Black
        Series7.Legend = "Legend1"
        Series7.MarkerColor = System.Drawing.Color.Black
        Series7.MarkerSize = 6
        Series7.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Square
        Series7.Name = "Transit"
        Series8.ChartArea = "Default"
        Series8.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series8.Color = System.Drawing.Color.Orange
        Series8.Legend = "Legend1"
        Series8.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Int32), CType(CType(128, Byte), Int32), CType(CType(0, Byte), Int32))
        Series8.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Square
        Series8.Name = "Moon"
        Me.Chart1.Series.Add(Series1)
        Me.Chart1.Series.Add(Series2)
        Me.Chart1.Series.Add(Series3)
        Me.Chart1.Series.Add(Series4)
        Me.Chart1.Series.Add(Series5)
        Me.Chart1.Series.Add(Series6)
        Me.Chart1.Series.Add(Series7)
        Me.Chart1.Series.Add(Series8)
        Me.Chart1.Size = New System.Drawing.Size(415, 163)
        Me.Chart1.TabIndex = 81
        Me.Chart1.Text = "Transit and Availability"
        Me.ToolTip1.SetToolTip(Me.Chart1, "Imaging duration for each target and Moon with transit and obstructions marked")
        '
        'FCT0
        '
        Me.FCT0.Location = New System.Drawing.Point(156, 35)
        Me.FCT0.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.FCT0.Name = "FCT0"
        Me.FCT0.Size = New System.Drawing.Size(44, 20)
        Me.FCT0.TabIndex = 82
        Me.FCT0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FCT0, "Frame count for this filter name")
        Me.FCT0.Value = New Decimal(New Integer() {99, 0, 0, 0})
        '
        'FCT1
        '
        Me.FCT1.Location = New System.Drawing.Point(206, 35)
        Me.FCT1.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.FCT1.Name = "FCT1"
        Me.FCT1.Size = New System.Drawing.Size(44, 20)
        Me.FCT1.TabIndex = 83
        Me.FCT1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FCT1, "Frame count for this filter name")
        Me.FCT1.Value = New Decimal(New Integer() {99, 0, 0, 0})
        '
        'FCT2
        '
        Me.FCT2.Location = New System.Drawing.Point(256, 35)
        Me.FCT2.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.FCT2.Name = "FCT2"
        Me.FCT2.Size = New System.Drawing.Size(44, 20)
        Me.FCT2.TabIndex = 84
        Me.FCT2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FCT2, "Frame count for this filter name")
        Me.FCT2.Value = New Decimal(New Integer() {99, 0, 0, 0})
        '
        'FCT3
        '
        Me.FCT3.Location = New System.Drawing.Point(306, 35)
        Me.FCT3.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.FCT3.Name = "FCT3"
        Me.FCT3.Size = New System.Drawing.Size(44, 20)
        Me.FCT3.TabIndex = 85
        Me.FCT3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FCT3, "Frame count for this filter name")
        Me.FCT3.Value = New Decimal(New Integer() {99, 0, 0, 0})
        '
        'FCT4
        '
        Me.FCT4.Location = New System.Drawing.Point(356, 35)
        Me.FCT4.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.FCT4.Name = "FCT4"
        Me.FCT4.Size = New System.Drawing.Size(44, 20)
        Me.FCT4.TabIndex = 86
        Me.FCT4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FCT4, "Frame count for this filter name")
        Me.FCT4.Value = New Decimal(New Integer() {99, 0, 0, 0})
        '
        'FCL0
        '
        Me.FCL0.AutoSize = True
        Me.FCL0.Location = New System.Drawing.Point(163, 14)
        Me.FCL0.Name = "FCL0"
        Me.FCL0.Size = New System.Drawing.Size(13, 13)
        Me.FCL0.TabIndex = 87
        Me.FCL0.Text = "L"
        Me.FCL0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.FCL0, "Name of filter for this frame count")
        '
        'FCL1
        '
        Me.FCL1.AutoSize = True
        Me.FCL1.Location = New System.Drawing.Point(212, 14)
        Me.FCL1.Name = "FCL1"
        Me.FCL1.Size = New System.Drawing.Size(15, 13)
        Me.FCL1.TabIndex = 88
        Me.FCL1.Text = "R"
        Me.FCL1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.FCL1, "Name of filter for this frame count")
        '
        'FCL2
        '
        Me.FCL2.AutoSize = True
        Me.FCL2.Location = New System.Drawing.Point(261, 14)
        Me.FCL2.Name = "FCL2"
        Me.FCL2.Size = New System.Drawing.Size(15, 13)
        Me.FCL2.TabIndex = 89
        Me.FCL2.Text = "G"
        Me.FCL2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.FCL2, "Name of filter for this frame count")
        '
        'FCL3
        '
        Me.FCL3.AutoSize = True
        Me.FCL3.Location = New System.Drawing.Point(312, 14)
        Me.FCL3.Name = "FCL3"
        Me.FCL3.Size = New System.Drawing.Size(14, 13)
        Me.FCL3.TabIndex = 90
        Me.FCL3.Text = "B"
        Me.FCL3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.FCL3, "Name of filter for this frame count")
        '
        'FCL4
        '
        Me.FCL4.AutoSize = True
        Me.FCL4.Location = New System.Drawing.Point(362, 14)
        Me.FCL4.Name = "FCL4"
        Me.FCL4.Size = New System.Drawing.Size(15, 13)
        Me.FCL4.TabIndex = 91
        Me.FCL4.Text = "H"
        Me.FCL4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.FCL4, "Name of filter for this frame count")
        '
        'FCL9
        '
        Me.FCL9.AutoSize = True
        Me.FCL9.Location = New System.Drawing.Point(360, 68)
        Me.FCL9.Name = "FCL9"
        Me.FCL9.Size = New System.Drawing.Size(21, 13)
        Me.FCL9.TabIndex = 101
        Me.FCL9.Text = "Hb"
        Me.FCL9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.FCL9, "Name of filter for this frame count")
        '
        'FCL8
        '
        Me.FCL8.AutoSize = True
        Me.FCL8.Location = New System.Drawing.Point(314, 68)
        Me.FCL8.Name = "FCL8"
        Me.FCL8.Size = New System.Drawing.Size(14, 13)
        Me.FCL8.TabIndex = 100
        Me.FCL8.Text = "C"
        Me.FCL8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.FCL8, "Name of filter for this frame count")
        '
        'FCL7
        '
        Me.FCL7.AutoSize = True
        Me.FCL7.Location = New System.Drawing.Point(264, 68)
        Me.FCL7.Name = "FCL7"
        Me.FCL7.Size = New System.Drawing.Size(14, 13)
        Me.FCL7.TabIndex = 99
        Me.FCL7.Text = "V"
        Me.FCL7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.FCL7, "Name of filter for this frame count")
        '
        'FCL6
        '
        Me.FCL6.AutoSize = True
        Me.FCL6.Location = New System.Drawing.Point(215, 68)
        Me.FCL6.Name = "FCL6"
        Me.FCL6.Size = New System.Drawing.Size(15, 13)
        Me.FCL6.TabIndex = 98
        Me.FCL6.Text = "O"
        Me.FCL6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.FCL6, "Name of filter for this frame count")
        '
        'FCL5
        '
        Me.FCL5.AutoSize = True
        Me.FCL5.Location = New System.Drawing.Point(165, 68)
        Me.FCL5.Name = "FCL5"
        Me.FCL5.Size = New System.Drawing.Size(14, 13)
        Me.FCL5.TabIndex = 97
        Me.FCL5.Text = "S"
        Me.FCL5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.FCL5, "Name of filter for this frame count")
        '
        'FCT9
        '
        Me.FCT9.Location = New System.Drawing.Point(356, 84)
        Me.FCT9.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.FCT9.Name = "FCT9"
        Me.FCT9.Size = New System.Drawing.Size(44, 20)
        Me.FCT9.TabIndex = 96
        Me.FCT9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FCT9, "Frame count for this filter name")
        Me.FCT9.Value = New Decimal(New Integer() {99, 0, 0, 0})
        '
        'FCT8
        '
        Me.FCT8.Location = New System.Drawing.Point(306, 84)
        Me.FCT8.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.FCT8.Name = "FCT8"
        Me.FCT8.Size = New System.Drawing.Size(44, 20)
        Me.FCT8.TabIndex = 95
        Me.FCT8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FCT8, "Frame count for this filter name")
        Me.FCT8.Value = New Decimal(New Integer() {99, 0, 0, 0})
        '
        'FCT7
        '
        Me.FCT7.Location = New System.Drawing.Point(256, 84)
        Me.FCT7.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.FCT7.Name = "FCT7"
        Me.FCT7.Size = New System.Drawing.Size(44, 20)
        Me.FCT7.TabIndex = 94
        Me.FCT7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FCT7, "Frame count for this filter name")
        Me.FCT7.Value = New Decimal(New Integer() {99, 0, 0, 0})
        '
        'FCT6
        '
        Me.FCT6.Location = New System.Drawing.Point(206, 84)
        Me.FCT6.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.FCT6.Name = "FCT6"
        Me.FCT6.Size = New System.Drawing.Size(44, 20)
        Me.FCT6.TabIndex = 93
        Me.FCT6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FCT6, "Frame count for this filter name")
        Me.FCT6.Value = New Decimal(New Integer() {99, 0, 0, 0})
        '
        'FCT5
        '
        Me.FCT5.Location = New System.Drawing.Point(156, 84)
        Me.FCT5.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.FCT5.Name = "FCT5"
        Me.FCT5.Size = New System.Drawing.Size(44, 20)
        Me.FCT5.TabIndex = 92
        Me.FCT5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FCT5, "Frame count for this filter name")
        Me.FCT5.Value = New Decimal(New Integer() {99, 0, 0, 0})
        '
        'FrameCounts
        '
        Me.FrameCounts.Controls.Add(Me.UseStartDelay)
        Me.FrameCounts.Controls.Add(Me.StartDelay)
        Me.FrameCounts.Controls.Add(Me.Cycles)
        Me.FrameCounts.Controls.Add(Me.CamAdjust)
        Me.FrameCounts.Controls.Add(Me.FCL9)
        Me.FrameCounts.Controls.Add(Me.CycleCount)
        Me.FrameCounts.Controls.Add(Me.FCL8)
        Me.FrameCounts.Controls.Add(Me.FCL7)
        Me.FrameCounts.Controls.Add(Me.FCL6)
        Me.FrameCounts.Controls.Add(Me.FCL5)
        Me.FrameCounts.Controls.Add(Me.FCT9)
        Me.FrameCounts.Controls.Add(Me.FCT8)
        Me.FrameCounts.Controls.Add(Me.FCT7)
        Me.FrameCounts.Controls.Add(Me.FCT6)
        Me.FrameCounts.Controls.Add(Me.FCT5)
        Me.FrameCounts.Controls.Add(Me.FCL4)
        Me.FrameCounts.Controls.Add(Me.FCL3)
        Me.FrameCounts.Controls.Add(Me.FCL2)
        Me.FrameCounts.Controls.Add(Me.FCL1)
        Me.FrameCounts.Controls.Add(Me.FCL0)
        Me.FrameCounts.Controls.Add(Me.FCT4)
        Me.FrameCounts.Controls.Add(Me.FCT3)
        Me.FrameCounts.Controls.Add(Me.FCT2)
        Me.FrameCounts.Controls.Add(Me.FCT1)
        Me.FrameCounts.Controls.Add(Me.FCT0)
        Me.FrameCounts.Location = New System.Drawing.Point(9, 199)
        Me.FrameCounts.Name = "FrameCounts"
        Me.FrameCounts.Size = New System.Drawing.Size(415, 114)
        Me.FrameCounts.TabIndex = 102
        Me.FrameCounts.TabStop = False
        Me.FrameCounts.Text = "Frame Counts"
        Me.ToolTip1.SetToolTip(Me.FrameCounts, "Frame counts of each filter for this target in the session plan")
        '
        'UseStartDelay
        '
        Me.UseStartDelay.AutoSize = True
        Me.UseStartDelay.Location = New System.Drawing.Point(29, 84)
        Me.UseStartDelay.Name = "UseStartDelay"
        Me.UseStartDelay.Size = New System.Drawing.Size(117, 17)
        Me.UseStartDelay.TabIndex = 107
        Me.UseStartDelay.Text = "Override Start Time"
        Me.ToolTip1.SetToolTip(Me.UseStartDelay, "Override the target's start time")
        Me.UseStartDelay.UseVisualStyleBackColor = True
        '
        'StartDelay
        '
        Me.StartDelay.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.StartDelay.DecimalPlaces = 5
        Me.StartDelay.Increment = New Decimal(New Integer() {3472222, 0, 0, 589824})
        Me.StartDelay.InterceptArrowKeys = False
        Me.StartDelay.Location = New System.Drawing.Point(7, 83)
        Me.StartDelay.Name = "StartDelay"
        Me.StartDelay.Size = New System.Drawing.Size(16, 16)
        Me.StartDelay.TabIndex = 106
        Me.StartDelay.TabStop = False
        Me.ToolTip1.SetToolTip(Me.StartDelay, "Start time adjustment")
        Me.StartDelay.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Left
        '
        'Cycles
        '
        Me.Cycles.AutoSize = True
        Me.Cycles.Location = New System.Drawing.Point(102, 14)
        Me.Cycles.Name = "Cycles"
        Me.Cycles.Size = New System.Drawing.Size(38, 13)
        Me.Cycles.TabIndex = 105
        Me.Cycles.Text = "Cycles"
        Me.Cycles.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Cycles, "Cycle count for ""Shuffle"" sequencing")
        '
        'CamAdjust
        '
        Me.CamAdjust.Location = New System.Drawing.Point(7, 32)
        Me.CamAdjust.Name = "CamAdjust"
        Me.CamAdjust.Size = New System.Drawing.Size(63, 23)
        Me.CamAdjust.TabIndex = 103
        Me.CamAdjust.Text = "Exposure"
        Me.ToolTip1.SetToolTip(Me.CamAdjust, "Click to change binning and frame exposure times for this target")
        Me.CamAdjust.UseVisualStyleBackColor = True
        '
        'CycleCount
        '
        Me.CycleCount.Location = New System.Drawing.Point(100, 35)
        Me.CycleCount.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.CycleCount.Name = "CycleCount"
        Me.CycleCount.Size = New System.Drawing.Size(49, 20)
        Me.CycleCount.TabIndex = 104
        Me.CycleCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.CycleCount, "Number of ""Shuffle"" cycles for the set of filters")
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.ReshowDelay = 100
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Session
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(434, 553)
        Me.Controls.Add(Me.FrameCounts)
        Me.Controls.Add(Me.Chart1)
        Me.Controls.Add(Me.SessTime)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.StartLabel)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.T5)
        Me.Controls.Add(Me.T4)
        Me.Controls.Add(Me.T3)
        Me.Controls.Add(Me.T2)
        Me.Controls.Add(Me.T1)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.ListStatus)
        Me.Controls.Add(Me.PageControl)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(440, 585)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(440, 585)
        Me.Name = "Session"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Session"
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PageControl.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FCT0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FCT1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FCT2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FCT3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FCT4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FCT9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FCT8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FCT7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FCT6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FCT5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameCounts.ResumeLayout(False)
        Me.FrameCounts.PerformLayout()
        CType(Me.StartDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CycleCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
