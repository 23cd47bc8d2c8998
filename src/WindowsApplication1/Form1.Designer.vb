Namespace WindowsApplication1
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.GUI_Plan_Start = New System.Windows.Forms.Label
        Me.GUI_Plan_End = New System.Windows.Forms.Label
        Me.GUI_Session_Duration = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.GUI_Moon_Time = New System.Windows.Forms.Label
        Me.GUI_Moon_Info = New System.Windows.Forms.Label
        Me.GUI_Moon_Illum = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Load_DSS = New System.Windows.Forms.Button
        Me.GUI_Session_Date = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.GUI_DarkCycle = New System.Windows.Forms.Label
        Me.GUI_Plan_Objs = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.GUI_Plan_Duration = New System.Windows.Forms.Label
        Me.GUI_Target = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.EZ_Guide = New System.Windows.Forms.Button
        Me.GUI_Object = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.GUI_Start = New System.Windows.Forms.Label
        Me.GUI_Transit = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.GUI_End = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.GUI_Frames = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.GUI_Duration = New System.Windows.Forms.Label
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.Label23 = New System.Windows.Forms.Label
        Me.GUI_Size = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.GUI_Mag = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.GUI_Type = New System.Windows.Forms.Label
        Me.T_Name = New System.Windows.Forms.Label
        Me.GUI_Name = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.SIMBAD_Event = New System.Windows.Forms.Button
        Me.In_FOV_Event = New System.Windows.Forms.Button
        Me.LRGBH_Panel = New System.Windows.Forms.Panel
        Me.N_Blu = New System.Windows.Forms.NumericUpDown
        Me.Repeat_Panel = New System.Windows.Forms.Panel
        Me.Label24 = New System.Windows.Forms.Label
        Me.GUI_N_Cycles = New System.Windows.Forms.NumericUpDown
        Me.N_Grn = New System.Windows.Forms.NumericUpDown
        Me.GUI_H = New System.Windows.Forms.Label
        Me.N_Red = New System.Windows.Forms.NumericUpDown
        Me.GUI_B = New System.Windows.Forms.Label
        Me.N_Lum = New System.Windows.Forms.NumericUpDown
        Me.GUI_G = New System.Windows.Forms.Label
        Me.GUI_R = New System.Windows.Forms.Label
        Me.N_Ha = New System.Windows.Forms.NumericUpDown
        Me.GUI_L = New System.Windows.Forms.Label
        Me.DSS_Event = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.GUI_Check_Target = New System.Windows.Forms.CheckBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.GUI_Angle = New System.Windows.Forms.Label
        Me.GUI_Credit = New System.Windows.Forms.Label
        Me.GUI_DEC = New System.Windows.Forms.Label
        Me.GUI_RA = New System.Windows.Forms.Label
        Me.GUI_Picture = New System.Windows.Forms.PictureBox
        Me.Trnst_Wndw = New System.Windows.Forms.TextBox
        Me.GUI_Catalog_Header = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Clear_Plan = New System.Windows.Forms.Button
        Me.View_Plan = New System.Windows.Forms.Button
        Me.Next_In_Plan = New System.Windows.Forms.Button
        Me.Plan_Frames = New System.Windows.Forms.Label
        Me.Save_Plan = New System.Windows.Forms.Button
        Me.GUI_Plan_Remaining = New System.Windows.Forms.Label
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LoadSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveSettingsAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SetSessionPlanFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SiteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CameraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AutoguiderStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CriteriaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CatalogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SelectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MyTargetsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddCurrentTargetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LoadMyTargetsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BuyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GUI_Graph_T5 = New System.Windows.Forms.Label
        Me.GUI_Graph_T1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Moon_Label = New System.Windows.Forms.Label
        Me.Moon_Wndw = New System.Windows.Forms.TextBox
        Me.GUI_Graph_T4 = New System.Windows.Forms.Label
        Me.GUI_Graph_T2 = New System.Windows.Forms.Label
        Me.GUI_Graph_T3 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Gen_Dark_Cycle = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Lun_Sep = New System.Windows.Forms.Label
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.RealPosition1 = New RestoreState.RealPosition(Me.components)
        Me.DataSet1BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DataSet1 = New DataSet1
        Me.GUI_Dark_End = New System.Windows.Forms.Label
        Me.GUI_Sun_Rise = New System.Windows.Forms.Label
        Me.GUI_Dark_Start = New System.Windows.Forms.Label
        Me.GUI_Sun_Set = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.GUI_SUN_SET_INFO = New System.Windows.Forms.Label
        Me.GUI_DARK_START_INFO = New System.Windows.Forms.Label
        Me.GUI_DARK_END_INFO = New System.Windows.Forms.Label
        Me.GUI_SUN_RISE_INFO = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.LRGBH_Panel.SuspendLayout()
        CType(Me.N_Blu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Repeat_Panel.SuspendLayout()
        CType(Me.GUI_N_Cycles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N_Grn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N_Red, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N_Lum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N_Ha, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GUI_Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.DataSet1BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.Location = New System.Drawing.Point(306, 17)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(60, 21)
        Me.Button1.TabIndex = 35
        Me.Button1.TabStop = False
        Me.Button1.Text = "List"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 40)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(69, 13)
        Me.Label9.TabIndex = 42
        Me.Label9.Text = "Session Start"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(13, 64)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(66, 13)
        Me.Label10.TabIndex = 43
        Me.Label10.Text = "Session End"
        '
        'GUI_Plan_Start
        '
        Me.GUI_Plan_Start.BackColor = System.Drawing.SystemColors.Info
        Me.GUI_Plan_Start.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GUI_Plan_Start.Location = New System.Drawing.Point(81, 37)
        Me.GUI_Plan_Start.Name = "GUI_Plan_Start"
        Me.GUI_Plan_Start.Size = New System.Drawing.Size(40, 20)
        Me.GUI_Plan_Start.TabIndex = 44
        Me.GUI_Plan_Start.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GUI_Plan_End
        '
        Me.GUI_Plan_End.BackColor = System.Drawing.SystemColors.Info
        Me.GUI_Plan_End.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GUI_Plan_End.Location = New System.Drawing.Point(81, 61)
        Me.GUI_Plan_End.Name = "GUI_Plan_End"
        Me.GUI_Plan_End.Size = New System.Drawing.Size(40, 20)
        Me.GUI_Plan_End.TabIndex = 45
        Me.GUI_Plan_End.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GUI_Session_Duration
        '
        Me.GUI_Session_Duration.BackColor = System.Drawing.SystemColors.Info
        Me.GUI_Session_Duration.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GUI_Session_Duration.Location = New System.Drawing.Point(160, 36)
        Me.GUI_Session_Duration.Name = "GUI_Session_Duration"
        Me.GUI_Session_Duration.Size = New System.Drawing.Size(76, 20)
        Me.GUI_Session_Duration.TabIndex = 48
        Me.GUI_Session_Duration.Text = "SDur"
        Me.GUI_Session_Duration.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(24, 39)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(134, 13)
        Me.Label14.TabIndex = 49
        Me.Label14.Text = "Maximum Session Duration"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(42, 237)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(0, 13)
        Me.Label13.TabIndex = 51
        '
        'GUI_Moon_Time
        '
        Me.GUI_Moon_Time.BackColor = System.Drawing.SystemColors.Info
        Me.GUI_Moon_Time.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GUI_Moon_Time.Location = New System.Drawing.Point(196, 14)
        Me.GUI_Moon_Time.Name = "GUI_Moon_Time"
        Me.GUI_Moon_Time.Size = New System.Drawing.Size(40, 20)
        Me.GUI_Moon_Time.TabIndex = 55
        Me.GUI_Moon_Time.Text = "MTime"
        Me.GUI_Moon_Time.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GUI_Moon_Info
        '
        Me.GUI_Moon_Info.Location = New System.Drawing.Point(11, 13)
        Me.GUI_Moon_Info.Name = "GUI_Moon_Info"
        Me.GUI_Moon_Info.Size = New System.Drawing.Size(183, 20)
        Me.GUI_Moon_Info.TabIndex = 54
        Me.GUI_Moon_Info.Text = "Moon Continuously Visible"
        Me.GUI_Moon_Info.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GUI_Moon_Illum
        '
        Me.GUI_Moon_Illum.BackColor = System.Drawing.SystemColors.Info
        Me.GUI_Moon_Illum.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GUI_Moon_Illum.Location = New System.Drawing.Point(196, 41)
        Me.GUI_Moon_Illum.Name = "GUI_Moon_Illum"
        Me.GUI_Moon_Illum.Size = New System.Drawing.Size(40, 20)
        Me.GUI_Moon_Illum.TabIndex = 56
        Me.GUI_Moon_Illum.Text = "MoonIllum"
        Me.GUI_Moon_Illum.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(98, 44)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label16.Size = New System.Drawing.Size(96, 13)
        Me.Label16.TabIndex = 57
        Me.Label16.Text = "Moon's Illumination"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.GhostWhite
        Me.GroupBox2.Controls.Add(Me.Load_DSS)
        Me.GroupBox2.Controls.Add(Me.GUI_Session_Date)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.GUI_Session_Duration)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 27)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(246, 62)
        Me.GroupBox2.TabIndex = 59
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Session"
        '
        'Load_DSS
        '
        Me.Load_DSS.Location = New System.Drawing.Point(13, 14)
        Me.Load_DSS.Name = "Load_DSS"
        Me.Load_DSS.Size = New System.Drawing.Size(30, 26)
        Me.Load_DSS.TabIndex = 127
        Me.Load_DSS.Text = "X"
        Me.Load_DSS.UseVisualStyleBackColor = True
        Me.Load_DSS.Visible = False
        '
        'GUI_Session_Date
        '
        Me.GUI_Session_Date.BackColor = System.Drawing.SystemColors.Info
        Me.GUI_Session_Date.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GUI_Session_Date.Location = New System.Drawing.Point(160, 10)
        Me.GUI_Session_Date.Name = "GUI_Session_Date"
        Me.GUI_Session_Date.Size = New System.Drawing.Size(76, 20)
        Me.GUI_Session_Date.TabIndex = 119
        Me.GUI_Session_Date.Text = "S_Date"
        Me.GUI_Session_Date.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(88, 13)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 13)
        Me.Label6.TabIndex = 118
        Me.Label6.Text = "Session Date"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GUI_DarkCycle
        '
        Me.GUI_DarkCycle.BackColor = System.Drawing.SystemColors.Info
        Me.GUI_DarkCycle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GUI_DarkCycle.Location = New System.Drawing.Point(99, 66)
        Me.GUI_DarkCycle.Name = "GUI_DarkCycle"
        Me.GUI_DarkCycle.Size = New System.Drawing.Size(137, 20)
        Me.GUI_DarkCycle.TabIndex = 62
        Me.GUI_DarkCycle.Text = "DarkCycle"
        Me.GUI_DarkCycle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GUI_Plan_Objs
        '
        Me.GUI_Plan_Objs.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.GUI_Plan_Objs.AllowDrop = True
        Me.GUI_Plan_Objs.BackColor = System.Drawing.SystemColors.Info
        Me.GUI_Plan_Objs.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GUI_Plan_Objs.Location = New System.Drawing.Point(7, 13)
        Me.GUI_Plan_Objs.Name = "GUI_Plan_Objs"
        Me.GUI_Plan_Objs.Size = New System.Drawing.Size(609, 20)
        Me.GUI_Plan_Objs.TabIndex = 96
        Me.GUI_Plan_Objs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(125, 40)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(87, 13)
        Me.Label33.TabIndex = 58
        Me.Label33.Text = "Session Duration"
        '
        'GUI_Plan_Duration
        '
        Me.GUI_Plan_Duration.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.GUI_Plan_Duration.BackColor = System.Drawing.SystemColors.Info
        Me.GUI_Plan_Duration.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GUI_Plan_Duration.Location = New System.Drawing.Point(214, 37)
        Me.GUI_Plan_Duration.Name = "GUI_Plan_Duration"
        Me.GUI_Plan_Duration.Size = New System.Drawing.Size(40, 20)
        Me.GUI_Plan_Duration.TabIndex = 95
        Me.GUI_Plan_Duration.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GUI_Target
        '
        Me.GUI_Target.BackColor = System.Drawing.SystemColors.Info
        Me.GUI_Target.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GUI_Target.Location = New System.Drawing.Point(206, 18)
        Me.GUI_Target.Name = "GUI_Target"
        Me.GUI_Target.Size = New System.Drawing.Size(95, 20)
        Me.GUI_Target.TabIndex = 58
        Me.GUI_Target.Text = "NTrgts"
        Me.GUI_Target.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(192, 21)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(0, 13)
        Me.Label26.TabIndex = 59
        '
        'EZ_Guide
        '
        Me.EZ_Guide.BackColor = System.Drawing.SystemColors.Control
        Me.EZ_Guide.Location = New System.Drawing.Point(134, 181)
        Me.EZ_Guide.Name = "EZ_Guide"
        Me.EZ_Guide.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.EZ_Guide.Size = New System.Drawing.Size(65, 21)
        Me.EZ_Guide.TabIndex = 63
        Me.EZ_Guide.TabStop = False
        Me.EZ_Guide.Text = "EZ-Guide"
        Me.EZ_Guide.UseVisualStyleBackColor = False
        '
        'GUI_Object
        '
        Me.GUI_Object.BackColor = System.Drawing.SystemColors.Info
        Me.GUI_Object.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GUI_Object.Location = New System.Drawing.Point(81, 18)
        Me.GUI_Object.Name = "GUI_Object"
        Me.GUI_Object.Size = New System.Drawing.Size(120, 20)
        Me.GUI_Object.TabIndex = 64
        Me.GUI_Object.Text = "Object"
        Me.GUI_Object.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(41, 21)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(38, 13)
        Me.Label17.TabIndex = 65
        Me.Label17.Text = "Object"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(3, 156)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(76, 13)
        Me.Label18.TabIndex = 67
        Me.Label18.Text = "Available From"
        '
        'GUI_Start
        '
        Me.GUI_Start.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.GUI_Start.BackColor = System.Drawing.SystemColors.Info
        Me.GUI_Start.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GUI_Start.Location = New System.Drawing.Point(81, 153)
        Me.GUI_Start.Name = "GUI_Start"
        Me.GUI_Start.Size = New System.Drawing.Size(40, 20)
        Me.GUI_Start.TabIndex = 66
        Me.GUI_Start.Text = "Start"
        Me.GUI_Start.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GUI_Transit
        '
        Me.GUI_Transit.BackColor = System.Drawing.SystemColors.Info
        Me.GUI_Transit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GUI_Transit.Location = New System.Drawing.Point(81, 131)
        Me.GUI_Transit.Name = "GUI_Transit"
        Me.GUI_Transit.Size = New System.Drawing.Size(40, 20)
        Me.GUI_Transit.TabIndex = 68
        Me.GUI_Transit.Text = "Transit"
        Me.GUI_Transit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(5, 180)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(74, 13)
        Me.Label20.TabIndex = 71
        Me.Label20.Text = "Available Until"
        '
        'GUI_End
        '
        Me.GUI_End.BackColor = System.Drawing.SystemColors.Info
        Me.GUI_End.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GUI_End.Location = New System.Drawing.Point(81, 177)
        Me.GUI_End.Name = "GUI_End"
        Me.GUI_End.Size = New System.Drawing.Size(40, 20)
        Me.GUI_End.TabIndex = 70
        Me.GUI_End.Text = "End"
        Me.GUI_End.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(38, 226)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(41, 13)
        Me.Label21.TabIndex = 73
        Me.Label21.Text = "Frames"
        '
        'GUI_Frames
        '
        Me.GUI_Frames.AllowDrop = True
        Me.GUI_Frames.BackColor = System.Drawing.SystemColors.Info
        Me.GUI_Frames.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GUI_Frames.Location = New System.Drawing.Point(81, 223)
        Me.GUI_Frames.Name = "GUI_Frames"
        Me.GUI_Frames.Size = New System.Drawing.Size(40, 20)
        Me.GUI_Frames.TabIndex = 72
        Me.GUI_Frames.Text = "Frames"
        Me.GUI_Frames.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(32, 204)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(47, 13)
        Me.Label22.TabIndex = 75
        Me.Label22.Text = "Duration"
        '
        'GUI_Duration
        '
        Me.GUI_Duration.BackColor = System.Drawing.SystemColors.Info
        Me.GUI_Duration.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GUI_Duration.Location = New System.Drawing.Point(81, 201)
        Me.GUI_Duration.Name = "GUI_Duration"
        Me.GUI_Duration.Size = New System.Drawing.Size(40, 20)
        Me.GUI_Duration.TabIndex = 74
        Me.GUI_Duration.Text = "Duration"
        Me.GUI_Duration.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.SystemColors.Control
        Me.Button7.Location = New System.Drawing.Point(299, 227)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(65, 21)
        Me.Button7.TabIndex = 77
        Me.Button7.TabStop = False
        Me.Button7.Text = "Next"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.SystemColors.Control
        Me.Button8.Location = New System.Drawing.Point(299, 250)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(65, 21)
        Me.Button8.TabIndex = 78
        Me.Button8.TabStop = False
        Me.Button8.Text = "Previous"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.SystemColors.Control
        Me.Button9.Location = New System.Drawing.Point(299, 204)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(65, 21)
        Me.Button9.TabIndex = 79
        Me.Button9.TabStop = False
        Me.Button9.Text = "First"
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.SystemColors.Control
        Me.Button10.Location = New System.Drawing.Point(300, 273)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(65, 21)
        Me.Button10.TabIndex = 80
        Me.Button10.TabStop = False
        Me.Button10.Text = "Last"
        Me.Button10.UseVisualStyleBackColor = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(52, 88)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(27, 13)
        Me.Label23.TabIndex = 82
        Me.Label23.Text = "Size"
        '
        'GUI_Size
        '
        Me.GUI_Size.BackColor = System.Drawing.SystemColors.Info
        Me.GUI_Size.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GUI_Size.Location = New System.Drawing.Point(81, 85)
        Me.GUI_Size.Name = "GUI_Size"
        Me.GUI_Size.Size = New System.Drawing.Size(40, 20)
        Me.GUI_Size.TabIndex = 81
        Me.GUI_Size.Text = "Size"
        Me.GUI_Size.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(22, 111)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(57, 13)
        Me.Label25.TabIndex = 84
        Me.Label25.Text = "Magnitude"
        '
        'GUI_Mag
        '
        Me.GUI_Mag.BackColor = System.Drawing.SystemColors.Info
        Me.GUI_Mag.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GUI_Mag.Location = New System.Drawing.Point(81, 108)
        Me.GUI_Mag.Name = "GUI_Mag"
        Me.GUI_Mag.Size = New System.Drawing.Size(40, 20)
        Me.GUI_Mag.TabIndex = 83
        Me.GUI_Mag.Text = "Mag"
        Me.GUI_Mag.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(48, 64)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(31, 13)
        Me.Label27.TabIndex = 86
        Me.Label27.Text = "Type"
        '
        'GUI_Type
        '
        Me.GUI_Type.BackColor = System.Drawing.SystemColors.Info
        Me.GUI_Type.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GUI_Type.Location = New System.Drawing.Point(81, 61)
        Me.GUI_Type.Name = "GUI_Type"
        Me.GUI_Type.Size = New System.Drawing.Size(88, 20)
        Me.GUI_Type.TabIndex = 85
        Me.GUI_Type.Text = "Type"
        Me.GUI_Type.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_Name
        '
        Me.T_Name.AutoSize = True
        Me.T_Name.Location = New System.Drawing.Point(39, 43)
        Me.T_Name.Name = "T_Name"
        Me.T_Name.Size = New System.Drawing.Size(40, 13)
        Me.T_Name.TabIndex = 88
        Me.T_Name.Text = "Names"
        '
        'GUI_Name
        '
        Me.GUI_Name.BackColor = System.Drawing.SystemColors.Info
        Me.GUI_Name.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GUI_Name.Location = New System.Drawing.Point(81, 40)
        Me.GUI_Name.Name = "GUI_Name"
        Me.GUI_Name.Size = New System.Drawing.Size(285, 20)
        Me.GUI_Name.TabIndex = 87
        Me.GUI_Name.Text = "Name"
        Me.GUI_Name.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.GhostWhite
        Me.GroupBox3.Controls.Add(Me.GUI_Type)
        Me.GroupBox3.Controls.Add(Me.SIMBAD_Event)
        Me.GroupBox3.Controls.Add(Me.In_FOV_Event)
        Me.GroupBox3.Controls.Add(Me.LRGBH_Panel)
        Me.GroupBox3.Controls.Add(Me.DSS_Event)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.GUI_Check_Target)
        Me.GroupBox3.Controls.Add(Me.Label37)
        Me.GroupBox3.Controls.Add(Me.Label26)
        Me.GroupBox3.Controls.Add(Me.GUI_Angle)
        Me.GroupBox3.Controls.Add(Me.Button10)
        Me.GroupBox3.Controls.Add(Me.Button9)
        Me.GroupBox3.Controls.Add(Me.GUI_Transit)
        Me.GroupBox3.Controls.Add(Me.GUI_End)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.GUI_Target)
        Me.GroupBox3.Controls.Add(Me.GUI_Credit)
        Me.GroupBox3.Controls.Add(Me.EZ_Guide)
        Me.GroupBox3.Controls.Add(Me.T_Name)
        Me.GroupBox3.Controls.Add(Me.Button1)
        Me.GroupBox3.Controls.Add(Me.GUI_DEC)
        Me.GroupBox3.Controls.Add(Me.GUI_RA)
        Me.GroupBox3.Controls.Add(Me.GUI_Name)
        Me.GroupBox3.Controls.Add(Me.Label27)
        Me.GroupBox3.Controls.Add(Me.Label25)
        Me.GroupBox3.Controls.Add(Me.GUI_Mag)
        Me.GroupBox3.Controls.Add(Me.Label23)
        Me.GroupBox3.Controls.Add(Me.GUI_Size)
        Me.GroupBox3.Controls.Add(Me.GUI_Picture)
        Me.GroupBox3.Controls.Add(Me.Button8)
        Me.GroupBox3.Controls.Add(Me.Button7)
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.Controls.Add(Me.GUI_Duration)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Controls.Add(Me.GUI_Frames)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.GUI_Start)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.GUI_Object)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(258, 27)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(372, 301)
        Me.GroupBox3.TabIndex = 89
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Target Selection"
        '
        'SIMBAD_Event
        '
        Me.SIMBAD_Event.BackColor = System.Drawing.SystemColors.Control
        Me.SIMBAD_Event.Location = New System.Drawing.Point(134, 225)
        Me.SIMBAD_Event.Name = "SIMBAD_Event"
        Me.SIMBAD_Event.Size = New System.Drawing.Size(65, 21)
        Me.SIMBAD_Event.TabIndex = 127
        Me.SIMBAD_Event.TabStop = False
        Me.SIMBAD_Event.Text = "SIMBAD"
        Me.SIMBAD_Event.UseVisualStyleBackColor = False
        '
        'In_FOV_Event
        '
        Me.In_FOV_Event.BackColor = System.Drawing.SystemColors.Control
        Me.In_FOV_Event.Location = New System.Drawing.Point(213, 226)
        Me.In_FOV_Event.Name = "In_FOV_Event"
        Me.In_FOV_Event.Size = New System.Drawing.Size(65, 21)
        Me.In_FOV_Event.TabIndex = 126
        Me.In_FOV_Event.TabStop = False
        Me.In_FOV_Event.Text = "In FOV"
        Me.In_FOV_Event.UseVisualStyleBackColor = False
        '
        'LRGBH_Panel
        '
        Me.LRGBH_Panel.Controls.Add(Me.N_Blu)
        Me.LRGBH_Panel.Controls.Add(Me.Repeat_Panel)
        Me.LRGBH_Panel.Controls.Add(Me.N_Grn)
        Me.LRGBH_Panel.Controls.Add(Me.GUI_H)
        Me.LRGBH_Panel.Controls.Add(Me.N_Red)
        Me.LRGBH_Panel.Controls.Add(Me.GUI_B)
        Me.LRGBH_Panel.Controls.Add(Me.N_Lum)
        Me.LRGBH_Panel.Controls.Add(Me.GUI_G)
        Me.LRGBH_Panel.Controls.Add(Me.GUI_R)
        Me.LRGBH_Panel.Controls.Add(Me.N_Ha)
        Me.LRGBH_Panel.Controls.Add(Me.GUI_L)
        Me.LRGBH_Panel.Location = New System.Drawing.Point(8, 246)
        Me.LRGBH_Panel.Name = "LRGBH_Panel"
        Me.LRGBH_Panel.Size = New System.Drawing.Size(286, 53)
        Me.LRGBH_Panel.TabIndex = 125
        '
        'N_Blu
        '
        Me.N_Blu.AllowDrop = True
        Me.N_Blu.BackColor = System.Drawing.Color.CornflowerBlue
        Me.N_Blu.Location = New System.Drawing.Point(132, 26)
        Me.N_Blu.Maximum = New Decimal(New Integer() {86400, 0, 0, 0})
        Me.N_Blu.Name = "N_Blu"
        Me.N_Blu.Size = New System.Drawing.Size(40, 20)
        Me.N_Blu.TabIndex = 112
        Me.N_Blu.TabStop = False
        Me.N_Blu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Repeat_Panel
        '
        Me.Repeat_Panel.Controls.Add(Me.Label24)
        Me.Repeat_Panel.Controls.Add(Me.GUI_N_Cycles)
        Me.Repeat_Panel.Location = New System.Drawing.Point(220, 3)
        Me.Repeat_Panel.Name = "Repeat_Panel"
        Me.Repeat_Panel.Size = New System.Drawing.Size(56, 50)
        Me.Repeat_Panel.TabIndex = 124
        '
        'Label24
        '
        Me.Label24.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Label24.BackColor = System.Drawing.Color.GhostWhite
        Me.Label24.Location = New System.Drawing.Point(2, 2)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(48, 20)
        Me.Label24.TabIndex = 123
        Me.Label24.Text = "Repeat"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GUI_N_Cycles
        '
        Me.GUI_N_Cycles.BackColor = System.Drawing.SystemColors.Info
        Me.GUI_N_Cycles.Location = New System.Drawing.Point(7, 24)
        Me.GUI_N_Cycles.Maximum = New Decimal(New Integer() {86400, 0, 0, 0})
        Me.GUI_N_Cycles.Name = "GUI_N_Cycles"
        Me.GUI_N_Cycles.Size = New System.Drawing.Size(40, 20)
        Me.GUI_N_Cycles.TabIndex = 122
        Me.GUI_N_Cycles.TabStop = False
        Me.GUI_N_Cycles.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.GUI_N_Cycles.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'N_Grn
        '
        Me.N_Grn.BackColor = System.Drawing.Color.Lime
        Me.N_Grn.Location = New System.Drawing.Point(89, 26)
        Me.N_Grn.Maximum = New Decimal(New Integer() {86400, 0, 0, 0})
        Me.N_Grn.Name = "N_Grn"
        Me.N_Grn.Size = New System.Drawing.Size(40, 20)
        Me.N_Grn.TabIndex = 111
        Me.N_Grn.TabStop = False
        Me.N_Grn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GUI_H
        '
        Me.GUI_H.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.GUI_H.BackColor = System.Drawing.Color.GhostWhite
        Me.GUI_H.Location = New System.Drawing.Point(167, 5)
        Me.GUI_H.Name = "GUI_H"
        Me.GUI_H.Size = New System.Drawing.Size(48, 20)
        Me.GUI_H.TabIndex = 120
        Me.GUI_H.Text = "H"
        Me.GUI_H.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'N_Red
        '
        Me.N_Red.BackColor = System.Drawing.Color.Red
        Me.N_Red.Location = New System.Drawing.Point(46, 26)
        Me.N_Red.Maximum = New Decimal(New Integer() {86400, 0, 0, 0})
        Me.N_Red.Name = "N_Red"
        Me.N_Red.Size = New System.Drawing.Size(40, 20)
        Me.N_Red.TabIndex = 110
        Me.N_Red.TabStop = False
        Me.N_Red.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GUI_B
        '
        Me.GUI_B.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.GUI_B.BackColor = System.Drawing.Color.GhostWhite
        Me.GUI_B.Location = New System.Drawing.Point(125, 5)
        Me.GUI_B.Name = "GUI_B"
        Me.GUI_B.Size = New System.Drawing.Size(48, 20)
        Me.GUI_B.TabIndex = 119
        Me.GUI_B.Text = "B"
        Me.GUI_B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'N_Lum
        '
        Me.N_Lum.BackColor = System.Drawing.Color.LightGray
        Me.N_Lum.Location = New System.Drawing.Point(3, 26)
        Me.N_Lum.Maximum = New Decimal(New Integer() {86400, 0, 0, 0})
        Me.N_Lum.Name = "N_Lum"
        Me.N_Lum.Size = New System.Drawing.Size(40, 20)
        Me.N_Lum.TabIndex = 109
        Me.N_Lum.TabStop = False
        Me.N_Lum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GUI_G
        '
        Me.GUI_G.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.GUI_G.BackColor = System.Drawing.Color.GhostWhite
        Me.GUI_G.Location = New System.Drawing.Point(81, 5)
        Me.GUI_G.Name = "GUI_G"
        Me.GUI_G.Size = New System.Drawing.Size(48, 20)
        Me.GUI_G.TabIndex = 118
        Me.GUI_G.Text = "G"
        Me.GUI_G.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GUI_R
        '
        Me.GUI_R.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.GUI_R.BackColor = System.Drawing.Color.GhostWhite
        Me.GUI_R.Location = New System.Drawing.Point(38, 5)
        Me.GUI_R.Name = "GUI_R"
        Me.GUI_R.Size = New System.Drawing.Size(48, 20)
        Me.GUI_R.TabIndex = 117
        Me.GUI_R.Text = "R"
        Me.GUI_R.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'N_Ha
        '
        Me.N_Ha.AllowDrop = True
        Me.N_Ha.BackColor = System.Drawing.Color.Firebrick
        Me.N_Ha.Location = New System.Drawing.Point(174, 26)
        Me.N_Ha.Maximum = New Decimal(New Integer() {86400, 0, 0, 0})
        Me.N_Ha.Name = "N_Ha"
        Me.N_Ha.Size = New System.Drawing.Size(40, 20)
        Me.N_Ha.TabIndex = 113
        Me.N_Ha.TabStop = False
        Me.N_Ha.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GUI_L
        '
        Me.GUI_L.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.GUI_L.BackColor = System.Drawing.Color.GhostWhite
        Me.GUI_L.Location = New System.Drawing.Point(2, 5)
        Me.GUI_L.Name = "GUI_L"
        Me.GUI_L.Size = New System.Drawing.Size(39, 20)
        Me.GUI_L.TabIndex = 116
        Me.GUI_L.Text = "L"
        Me.GUI_L.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DSS_Event
        '
        Me.DSS_Event.BackColor = System.Drawing.SystemColors.Control
        Me.DSS_Event.Location = New System.Drawing.Point(134, 203)
        Me.DSS_Event.Name = "DSS_Event"
        Me.DSS_Event.Size = New System.Drawing.Size(65, 21)
        Me.DSS_Event.TabIndex = 121
        Me.DSS_Event.TabStop = False
        Me.DSS_Event.Text = " DSS"
        Me.DSS_Event.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.GhostWhite
        Me.Label2.Location = New System.Drawing.Point(40, 134)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 13)
        Me.Label2.TabIndex = 115
        Me.Label2.Text = "Transit"
        '
        'GUI_Check_Target
        '
        Me.GUI_Check_Target.AutoSize = True
        Me.GUI_Check_Target.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.GUI_Check_Target.ForeColor = System.Drawing.Color.Black
        Me.GUI_Check_Target.Location = New System.Drawing.Point(214, 207)
        Me.GUI_Check_Target.Name = "GUI_Check_Target"
        Me.GUI_Check_Target.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GUI_Check_Target.Size = New System.Drawing.Size(81, 17)
        Me.GUI_Check_Target.TabIndex = 107
        Me.GUI_Check_Target.TabStop = False
        Me.GUI_Check_Target.Text = "Add to Plan"
        Me.GUI_Check_Target.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.GUI_Check_Target, "If label is ""Ineligible"" then too soon or too late.")
        Me.GUI_Check_Target.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(131, 93)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(70, 13)
        Me.Label37.TabIndex = 106
        Me.Label37.Text = "RA  DEC  PA"
        '
        'GUI_Angle
        '
        Me.GUI_Angle.BackColor = System.Drawing.SystemColors.Info
        Me.GUI_Angle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GUI_Angle.Location = New System.Drawing.Point(134, 155)
        Me.GUI_Angle.Name = "GUI_Angle"
        Me.GUI_Angle.Size = New System.Drawing.Size(65, 20)
        Me.GUI_Angle.TabIndex = 103
        Me.GUI_Angle.Text = "Angle"
        Me.GUI_Angle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GUI_Credit
        '
        Me.GUI_Credit.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.GUI_Credit.BackColor = System.Drawing.Color.GhostWhite
        Me.GUI_Credit.Location = New System.Drawing.Point(175, 66)
        Me.GUI_Credit.Name = "GUI_Credit"
        Me.GUI_Credit.Size = New System.Drawing.Size(192, 20)
        Me.GUI_Credit.TabIndex = 93
        Me.GUI_Credit.Text = "Courtesy of J Doe and A Smith"
        Me.GUI_Credit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GUI_DEC
        '
        Me.GUI_DEC.BackColor = System.Drawing.SystemColors.Info
        Me.GUI_DEC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GUI_DEC.Location = New System.Drawing.Point(134, 132)
        Me.GUI_DEC.Name = "GUI_DEC"
        Me.GUI_DEC.Size = New System.Drawing.Size(65, 20)
        Me.GUI_DEC.TabIndex = 90
        Me.GUI_DEC.Text = "Dcln"
        Me.GUI_DEC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GUI_RA
        '
        Me.GUI_RA.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.GUI_RA.BackColor = System.Drawing.SystemColors.Info
        Me.GUI_RA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GUI_RA.Location = New System.Drawing.Point(134, 108)
        Me.GUI_RA.Name = "GUI_RA"
        Me.GUI_RA.Size = New System.Drawing.Size(65, 20)
        Me.GUI_RA.TabIndex = 89
        Me.GUI_RA.Text = "R_Ascn"
        Me.GUI_RA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GUI_Picture
        '
        Me.GUI_Picture.BackColor = System.Drawing.Color.Black
        Me.GUI_Picture.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GUI_Picture.Location = New System.Drawing.Point(206, 94)
        Me.GUI_Picture.Name = "GUI_Picture"
        Me.GUI_Picture.Size = New System.Drawing.Size(160, 107)
        Me.GUI_Picture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.GUI_Picture.TabIndex = 76
        Me.GUI_Picture.TabStop = False
        '
        'Trnst_Wndw
        '
        Me.Trnst_Wndw.BackColor = System.Drawing.Color.GhostWhite
        Me.Trnst_Wndw.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Trnst_Wndw.Font = New System.Drawing.Font("Lucida Console", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Trnst_Wndw.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Trnst_Wndw.Location = New System.Drawing.Point(7, 14)
        Me.Trnst_Wndw.Name = "Trnst_Wndw"
        Me.Trnst_Wndw.ReadOnly = True
        Me.Trnst_Wndw.Size = New System.Drawing.Size(617, 11)
        Me.Trnst_Wndw.TabIndex = 116
        Me.Trnst_Wndw.TabStop = False
        Me.Trnst_Wndw.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GUI_Catalog_Header
        '
        Me.GUI_Catalog_Header.AutoSize = True
        Me.GUI_Catalog_Header.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.GUI_Catalog_Header.Location = New System.Drawing.Point(438, 5)
        Me.GUI_Catalog_Header.Name = "GUI_Catalog_Header"
        Me.GUI_Catalog_Header.Size = New System.Drawing.Size(84, 13)
        Me.GUI_Catalog_Header.TabIndex = 94
        Me.GUI_Catalog_Header.Text = "Catalog_Header"
        Me.GUI_Catalog_Header.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Clear_Plan)
        Me.GroupBox5.Controls.Add(Me.View_Plan)
        Me.GroupBox5.Controls.Add(Me.Next_In_Plan)
        Me.GroupBox5.Controls.Add(Me.Plan_Frames)
        Me.GroupBox5.Controls.Add(Me.Save_Plan)
        Me.GroupBox5.Controls.Add(Me.GUI_Plan_Objs)
        Me.GroupBox5.Controls.Add(Me.GUI_Plan_Remaining)
        Me.GroupBox5.Controls.Add(Me.Label33)
        Me.GroupBox5.Controls.Add(Me.GUI_Plan_Duration)
        Me.GroupBox5.Controls.Add(Me.GUI_Plan_End)
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Controls.Add(Me.GUI_Plan_Start)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 393)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(626, 85)
        Me.GroupBox5.TabIndex = 95
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Session Plan"
        '
        'Clear_Plan
        '
        Me.Clear_Plan.BackColor = System.Drawing.SystemColors.Control
        Me.Clear_Plan.Location = New System.Drawing.Point(411, 41)
        Me.Clear_Plan.Name = "Clear_Plan"
        Me.Clear_Plan.Size = New System.Drawing.Size(65, 34)
        Me.Clear_Plan.TabIndex = 126
        Me.Clear_Plan.TabStop = False
        Me.Clear_Plan.Text = "Clear Plan"
        Me.Clear_Plan.UseVisualStyleBackColor = False
        '
        'View_Plan
        '
        Me.View_Plan.BackColor = System.Drawing.SystemColors.Control
        Me.View_Plan.Location = New System.Drawing.Point(482, 41)
        Me.View_Plan.Name = "View_Plan"
        Me.View_Plan.Size = New System.Drawing.Size(65, 34)
        Me.View_Plan.TabIndex = 125
        Me.View_Plan.TabStop = False
        Me.View_Plan.Text = "View Plan"
        Me.View_Plan.UseVisualStyleBackColor = False
        '
        'Next_In_Plan
        '
        Me.Next_In_Plan.BackColor = System.Drawing.SystemColors.Control
        Me.Next_In_Plan.Location = New System.Drawing.Point(553, 41)
        Me.Next_In_Plan.Name = "Next_In_Plan"
        Me.Next_In_Plan.Size = New System.Drawing.Size(65, 34)
        Me.Next_In_Plan.TabIndex = 124
        Me.Next_In_Plan.TabStop = False
        Me.Next_In_Plan.Text = "Next Target"
        Me.Next_In_Plan.UseVisualStyleBackColor = False
        '
        'Plan_Frames
        '
        Me.Plan_Frames.AutoSize = True
        Me.Plan_Frames.Location = New System.Drawing.Point(129, 64)
        Me.Plan_Frames.Name = "Plan_Frames"
        Me.Plan_Frames.Size = New System.Drawing.Size(83, 13)
        Me.Plan_Frames.TabIndex = 99
        Me.Plan_Frames.Text = "Time Remaining"
        '
        'Save_Plan
        '
        Me.Save_Plan.BackColor = System.Drawing.SystemColors.Control
        Me.Save_Plan.Location = New System.Drawing.Point(340, 41)
        Me.Save_Plan.Name = "Save_Plan"
        Me.Save_Plan.Size = New System.Drawing.Size(65, 34)
        Me.Save_Plan.TabIndex = 98
        Me.Save_Plan.TabStop = False
        Me.Save_Plan.Text = "Save Plan"
        Me.Save_Plan.UseVisualStyleBackColor = False
        '
        'GUI_Plan_Remaining
        '
        Me.GUI_Plan_Remaining.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.GUI_Plan_Remaining.BackColor = System.Drawing.SystemColors.Info
        Me.GUI_Plan_Remaining.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GUI_Plan_Remaining.Location = New System.Drawing.Point(214, 61)
        Me.GUI_Plan_Remaining.Name = "GUI_Plan_Remaining"
        Me.GUI_Plan_Remaining.Size = New System.Drawing.Size(40, 20)
        Me.GUI_Plan_Remaining.TabIndex = 100
        Me.GUI_Plan_Remaining.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(61, 4)
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.SiteToolStripMenuItem, Me.CameraToolStripMenuItem, Me.AutoguiderStripMenuItem, Me.CriteriaToolStripMenuItem, Me.CatalogToolStripMenuItem, Me.MyTargetsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(636, 24)
        Me.MenuStrip1.TabIndex = 98
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoadSettingsToolStripMenuItem, Me.SaveSettingsAsToolStripMenuItem, Me.SetSessionPlanFolderToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'LoadSettingsToolStripMenuItem
        '
        Me.LoadSettingsToolStripMenuItem.Name = "LoadSettingsToolStripMenuItem"
        Me.LoadSettingsToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.LoadSettingsToolStripMenuItem.Text = "Load Settings"
        '
        'SaveSettingsAsToolStripMenuItem
        '
        Me.SaveSettingsAsToolStripMenuItem.Name = "SaveSettingsAsToolStripMenuItem"
        Me.SaveSettingsAsToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.SaveSettingsAsToolStripMenuItem.Text = "Save Settings As"
        '
        'SetSessionPlanFolderToolStripMenuItem
        '
        Me.SetSessionPlanFolderToolStripMenuItem.Name = "SetSessionPlanFolderToolStripMenuItem"
        Me.SetSessionPlanFolderToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.SetSessionPlanFolderToolStripMenuItem.Text = "Set Session Plan Folder"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'SiteToolStripMenuItem
        '
        Me.SiteToolStripMenuItem.Name = "SiteToolStripMenuItem"
        Me.SiteToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.SiteToolStripMenuItem.Text = "Site"
        '
        'CameraToolStripMenuItem
        '
        Me.CameraToolStripMenuItem.Name = "CameraToolStripMenuItem"
        Me.CameraToolStripMenuItem.Size = New System.Drawing.Size(56, 20)
        Me.CameraToolStripMenuItem.Text = "Camera"
        '
        'AutoguiderStripMenuItem
        '
        Me.AutoguiderStripMenuItem.Name = "AutoguiderStripMenuItem"
        Me.AutoguiderStripMenuItem.Size = New System.Drawing.Size(50, 20)
        Me.AutoguiderStripMenuItem.Text = "Guider"
        '
        'CriteriaToolStripMenuItem
        '
        Me.CriteriaToolStripMenuItem.Name = "CriteriaToolStripMenuItem"
        Me.CriteriaToolStripMenuItem.Size = New System.Drawing.Size(54, 20)
        Me.CriteriaToolStripMenuItem.Text = "Criteria"
        '
        'CatalogToolStripMenuItem
        '
        Me.CatalogToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectToolStripMenuItem, Me.ViewToolStripMenuItem})
        Me.CatalogToolStripMenuItem.Name = "CatalogToolStripMenuItem"
        Me.CatalogToolStripMenuItem.Size = New System.Drawing.Size(56, 20)
        Me.CatalogToolStripMenuItem.Text = "Catalog"
        '
        'SelectToolStripMenuItem
        '
        Me.SelectToolStripMenuItem.Name = "SelectToolStripMenuItem"
        Me.SelectToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.SelectToolStripMenuItem.Text = "Select"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.ViewToolStripMenuItem.Text = "View"
        '
        'MyTargetsToolStripMenuItem
        '
        Me.MyTargetsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddCurrentTargetToolStripMenuItem, Me.EditToolStripMenuItem, Me.LoadMyTargetsToolStripMenuItem})
        Me.MyTargetsToolStripMenuItem.Name = "MyTargetsToolStripMenuItem"
        Me.MyTargetsToolStripMenuItem.Size = New System.Drawing.Size(70, 20)
        Me.MyTargetsToolStripMenuItem.Text = "MyTargets"
        '
        'AddCurrentTargetToolStripMenuItem
        '
        Me.AddCurrentTargetToolStripMenuItem.Name = "AddCurrentTargetToolStripMenuItem"
        Me.AddCurrentTargetToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.AddCurrentTargetToolStripMenuItem.Text = "Add Current Target"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.EditToolStripMenuItem.Text = "Edit MyTargets"
        '
        'LoadMyTargetsToolStripMenuItem
        '
        Me.LoadMyTargetsToolStripMenuItem.Name = "LoadMyTargetsToolStripMenuItem"
        Me.LoadMyTargetsToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.LoadMyTargetsToolStripMenuItem.Text = "Load MyTargets"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentsToolStripMenuItem, Me.BuyToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'ContentsToolStripMenuItem
        '
        Me.ContentsToolStripMenuItem.Name = "ContentsToolStripMenuItem"
        Me.ContentsToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.ContentsToolStripMenuItem.Text = "Help Topics"
        '
        'BuyToolStripMenuItem
        '
        Me.BuyToolStripMenuItem.Name = "BuyToolStripMenuItem"
        Me.BuyToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.BuyToolStripMenuItem.Text = "Buy"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'GUI_Graph_T5
        '
        Me.GUI_Graph_T5.AutoSize = True
        Me.GUI_Graph_T5.Location = New System.Drawing.Point(578, 28)
        Me.GUI_Graph_T5.Name = "GUI_Graph_T5"
        Me.GUI_Graph_T5.Size = New System.Drawing.Size(34, 13)
        Me.GUI_Graph_T5.TabIndex = 117
        Me.GUI_Graph_T5.Text = "00:00"
        Me.GUI_Graph_T5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GUI_Graph_T1
        '
        Me.GUI_Graph_T1.AutoSize = True
        Me.GUI_Graph_T1.Location = New System.Drawing.Point(18, 28)
        Me.GUI_Graph_T1.Name = "GUI_Graph_T1"
        Me.GUI_Graph_T1.Size = New System.Drawing.Size(34, 13)
        Me.GUI_Graph_T1.TabIndex = 116
        Me.GUI_Graph_T1.Text = "00:00"
        Me.GUI_Graph_T1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Moon_Label)
        Me.GroupBox1.Controls.Add(Me.Moon_Wndw)
        Me.GroupBox1.Controls.Add(Me.GUI_Graph_T4)
        Me.GroupBox1.Controls.Add(Me.GUI_Graph_T2)
        Me.GroupBox1.Controls.Add(Me.GUI_Graph_T3)
        Me.GroupBox1.Controls.Add(Me.Trnst_Wndw)
        Me.GroupBox1.Controls.Add(Me.GUI_Graph_T5)
        Me.GroupBox1.Controls.Add(Me.GUI_Graph_T1)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 331)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(626, 60)
        Me.GroupBox1.TabIndex = 99
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Target Transit and Availability"
        '
        'Moon_Label
        '
        Me.Moon_Label.AutoSize = True
        Me.Moon_Label.Location = New System.Drawing.Point(3, 42)
        Me.Moon_Label.Name = "Moon_Label"
        Me.Moon_Label.Size = New System.Drawing.Size(34, 13)
        Me.Moon_Label.TabIndex = 127
        Me.Moon_Label.Text = "Moon"
        '
        'Moon_Wndw
        '
        Me.Moon_Wndw.BackColor = System.Drawing.Color.GhostWhite
        Me.Moon_Wndw.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Moon_Wndw.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Moon_Wndw.Font = New System.Drawing.Font("Lucida Console", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Moon_Wndw.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Moon_Wndw.Location = New System.Drawing.Point(7, 41)
        Me.Moon_Wndw.Name = "Moon_Wndw"
        Me.Moon_Wndw.ReadOnly = True
        Me.Moon_Wndw.Size = New System.Drawing.Size(617, 11)
        Me.Moon_Wndw.TabIndex = 126
        Me.Moon_Wndw.TabStop = False
        Me.Moon_Wndw.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GUI_Graph_T4
        '
        Me.GUI_Graph_T4.AutoSize = True
        Me.GUI_Graph_T4.BackColor = System.Drawing.Color.Transparent
        Me.GUI_Graph_T4.Location = New System.Drawing.Point(435, 28)
        Me.GUI_Graph_T4.Name = "GUI_Graph_T4"
        Me.GUI_Graph_T4.Size = New System.Drawing.Size(34, 13)
        Me.GUI_Graph_T4.TabIndex = 125
        Me.GUI_Graph_T4.Text = "00:00"
        Me.GUI_Graph_T4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GUI_Graph_T2
        '
        Me.GUI_Graph_T2.AutoSize = True
        Me.GUI_Graph_T2.BackColor = System.Drawing.Color.Transparent
        Me.GUI_Graph_T2.Location = New System.Drawing.Point(154, 28)
        Me.GUI_Graph_T2.Name = "GUI_Graph_T2"
        Me.GUI_Graph_T2.Size = New System.Drawing.Size(34, 13)
        Me.GUI_Graph_T2.TabIndex = 119
        Me.GUI_Graph_T2.Text = "00:00"
        Me.GUI_Graph_T2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GUI_Graph_T3
        '
        Me.GUI_Graph_T3.AutoSize = True
        Me.GUI_Graph_T3.BackColor = System.Drawing.Color.Transparent
        Me.GUI_Graph_T3.Location = New System.Drawing.Point(295, 28)
        Me.GUI_Graph_T3.Name = "GUI_Graph_T3"
        Me.GUI_Graph_T3.Size = New System.Drawing.Size(34, 13)
        Me.GUI_Graph_T3.TabIndex = 118
        Me.GUI_Graph_T3.Text = "00:00"
        Me.GUI_Graph_T3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Gen_Dark_Cycle)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.Lun_Sep)
        Me.GroupBox4.Controls.Add(Me.GUI_Moon_Time)
        Me.GroupBox4.Controls.Add(Me.GUI_Moon_Info)
        Me.GroupBox4.Controls.Add(Me.GUI_Moon_Illum)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.GUI_DarkCycle)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 213)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(246, 115)
        Me.GroupBox4.TabIndex = 119
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Moon"
        '
        'Gen_Dark_Cycle
        '
        Me.Gen_Dark_Cycle.Location = New System.Drawing.Point(19, 65)
        Me.Gen_Dark_Cycle.Name = "Gen_Dark_Cycle"
        Me.Gen_Dark_Cycle.Size = New System.Drawing.Size(75, 23)
        Me.Gen_Dark_Cycle.TabIndex = 66
        Me.Gen_Dark_Cycle.Text = "Dark Cycle"
        Me.Gen_Dark_Cycle.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(89, 94)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 13)
        Me.Label3.TabIndex = 65
        Me.Label3.Text = "Degrees from Target"
        '
        'Lun_Sep
        '
        Me.Lun_Sep.BackColor = System.Drawing.SystemColors.Info
        Me.Lun_Sep.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lun_Sep.Location = New System.Drawing.Point(195, 91)
        Me.Lun_Sep.Name = "Lun_Sep"
        Me.Lun_Sep.Size = New System.Drawing.Size(40, 20)
        Me.Lun_Sep.TabIndex = 64
        Me.Lun_Sep.Text = "0.0"
        Me.Lun_Sep.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.Description = "Set Session Plan Path"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.DefaultExt = "cfg"
        Me.OpenFileDialog1.Title = "Load Settings"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "cfg"
        Me.SaveFileDialog1.RestoreDirectory = True
        Me.SaveFileDialog1.Title = "Save Settings"
        '
        'RealPosition1
        '
        Me.RealPosition1.Parent = Me
        '
        'DataSet1BindingSource
        '
        Me.DataSet1BindingSource.DataSource = Me.DataSet1
        Me.DataSet1BindingSource.Position = 0
        '
        'DataSet1
        '
        Me.DataSet1.DataSetName = "DataSet1"
        Me.DataSet1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'GUI_Dark_End
        '
        Me.GUI_Dark_End.BackColor = System.Drawing.SystemColors.Info
        Me.GUI_Dark_End.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GUI_Dark_End.Location = New System.Drawing.Point(195, 63)
        Me.GUI_Dark_End.Name = "GUI_Dark_End"
        Me.GUI_Dark_End.Size = New System.Drawing.Size(40, 20)
        Me.GUI_Dark_End.TabIndex = 61
        Me.GUI_Dark_End.Text = "DarkEndVal"
        Me.GUI_Dark_End.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GUI_Sun_Rise
        '
        Me.GUI_Sun_Rise.BackColor = System.Drawing.SystemColors.Info
        Me.GUI_Sun_Rise.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GUI_Sun_Rise.Location = New System.Drawing.Point(195, 88)
        Me.GUI_Sun_Rise.Name = "GUI_Sun_Rise"
        Me.GUI_Sun_Rise.Size = New System.Drawing.Size(40, 20)
        Me.GUI_Sun_Rise.TabIndex = 37
        Me.GUI_Sun_Rise.Text = "SunRiseVal"
        Me.GUI_Sun_Rise.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GUI_Dark_Start
        '
        Me.GUI_Dark_Start.BackColor = System.Drawing.SystemColors.Info
        Me.GUI_Dark_Start.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GUI_Dark_Start.Location = New System.Drawing.Point(195, 38)
        Me.GUI_Dark_Start.Name = "GUI_Dark_Start"
        Me.GUI_Dark_Start.Size = New System.Drawing.Size(40, 20)
        Me.GUI_Dark_Start.TabIndex = 60
        Me.GUI_Dark_Start.Text = "DarkStrtVal"
        Me.GUI_Dark_Start.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GUI_Sun_Set
        '
        Me.GUI_Sun_Set.BackColor = System.Drawing.SystemColors.Info
        Me.GUI_Sun_Set.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GUI_Sun_Set.Location = New System.Drawing.Point(195, 12)
        Me.GUI_Sun_Set.Name = "GUI_Sun_Set"
        Me.GUI_Sun_Set.Size = New System.Drawing.Size(40, 20)
        Me.GUI_Sun_Set.TabIndex = 36
        Me.GUI_Sun_Set.Text = "SunSetVal"
        Me.GUI_Sun_Set.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.GUI_SUN_SET_INFO)
        Me.GroupBox6.Controls.Add(Me.GUI_DARK_START_INFO)
        Me.GroupBox6.Controls.Add(Me.GUI_DARK_END_INFO)
        Me.GroupBox6.Controls.Add(Me.GUI_SUN_RISE_INFO)
        Me.GroupBox6.Controls.Add(Me.GUI_Sun_Set)
        Me.GroupBox6.Controls.Add(Me.GUI_Dark_Start)
        Me.GroupBox6.Controls.Add(Me.GUI_Sun_Rise)
        Me.GroupBox6.Controls.Add(Me.GUI_Dark_End)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 95)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(246, 112)
        Me.GroupBox6.TabIndex = 120
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Sun"
        '
        'GUI_SUN_SET_INFO
        '
        Me.GUI_SUN_SET_INFO.Location = New System.Drawing.Point(6, 12)
        Me.GUI_SUN_SET_INFO.Name = "GUI_SUN_SET_INFO"
        Me.GUI_SUN_SET_INFO.Size = New System.Drawing.Size(183, 20)
        Me.GUI_SUN_SET_INFO.TabIndex = 68
        Me.GUI_SUN_SET_INFO.Text = "SunSetInfo"
        Me.GUI_SUN_SET_INFO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GUI_DARK_START_INFO
        '
        Me.GUI_DARK_START_INFO.Location = New System.Drawing.Point(6, 38)
        Me.GUI_DARK_START_INFO.Name = "GUI_DARK_START_INFO"
        Me.GUI_DARK_START_INFO.Size = New System.Drawing.Size(183, 20)
        Me.GUI_DARK_START_INFO.TabIndex = 67
        Me.GUI_DARK_START_INFO.Text = "DarkStartInfo"
        Me.GUI_DARK_START_INFO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GUI_DARK_END_INFO
        '
        Me.GUI_DARK_END_INFO.Location = New System.Drawing.Point(6, 63)
        Me.GUI_DARK_END_INFO.Name = "GUI_DARK_END_INFO"
        Me.GUI_DARK_END_INFO.Size = New System.Drawing.Size(183, 20)
        Me.GUI_DARK_END_INFO.TabIndex = 66
        Me.GUI_DARK_END_INFO.Text = "DarkEndInfo"
        Me.GUI_DARK_END_INFO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GUI_SUN_RISE_INFO
        '
        Me.GUI_SUN_RISE_INFO.Location = New System.Drawing.Point(6, 89)
        Me.GUI_SUN_RISE_INFO.Name = "GUI_SUN_RISE_INFO"
        Me.GUI_SUN_RISE_INFO.Size = New System.Drawing.Size(183, 20)
        Me.GUI_SUN_RISE_INFO.TabIndex = 65
        Me.GUI_SUN_RISE_INFO.Text = "SunRiseInfo"
        Me.GUI_SUN_RISE_INFO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.GhostWhite
        Me.ClientSize = New System.Drawing.Size(636, 485)
        Me.Controls.Add(Me.GUI_Catalog_Header)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(642, 517)
        Me.MinimumSize = New System.Drawing.Size(642, 517)
        Me.Name = "Form1"
        Me.RealPosition1.SetRestoreLocation(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "CCDNavigator"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.LRGBH_Panel.ResumeLayout(False)
        CType(Me.N_Blu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Repeat_Panel.ResumeLayout(False)
        CType(Me.GUI_N_Cycles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N_Grn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N_Red, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N_Lum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N_Ha, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GUI_Picture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.DataSet1BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
