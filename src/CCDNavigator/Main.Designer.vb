Namespace CCDNavigator
Partial Class Main
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.PictureBox12 = New System.Windows.Forms.PictureBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.PictureBox13 = New System.Windows.Forms.PictureBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.PictureBox14 = New System.Windows.Forms.PictureBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.PictureBox15 = New System.Windows.Forms.PictureBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.PictureBox16 = New System.Windows.Forms.PictureBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.PictureBox17 = New System.Windows.Forms.PictureBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.PictureBox18 = New System.Windows.Forms.PictureBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.PictureBox19 = New System.Windows.Forms.PictureBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.PictureBox20 = New System.Windows.Forms.PictureBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.ListStatus = New System.Windows.Forms.Label()
        Me.RowLast = New System.Windows.Forms.Button()
        Me.RowFirst = New System.Windows.Forms.Button()
        Me.PageControl = New System.Windows.Forms.GroupBox()
        Me.PagePosn = New System.Windows.Forms.HScrollBar()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.SortByTransit = New System.Windows.Forms.Button()
        Me.SortBySize = New System.Windows.Forms.Button()
        Me.SortByAvailability = New System.Windows.Forms.Button()
        Me.SortByID = New System.Windows.Forms.Button()
        Me.SortByPrecedence = New System.Windows.Forms.Button()
        Me.PictureBox21 = New System.Windows.Forms.PictureBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.PictureBox22 = New System.Windows.Forms.PictureBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.PictureBox23 = New System.Windows.Forms.PictureBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.PictureBox24 = New System.Windows.Forms.PictureBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.PictureBox25 = New System.Windows.Forms.PictureBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.PageStatus = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.FileMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadProfile = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveProfileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveProfileAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ObservatoryMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CameraMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CriteriaMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SessionMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutoUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnnualDarkCycleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutCCDNavigatorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetThumbsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MakeColorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FindToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PageControl.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox25, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 53)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Label1"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Black
        Me.PictureBox1.Location = New System.Drawing.Point(18, 67)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(75, 50)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Tag = "0"
        Me.ToolTip1.SetToolTip(Me.PictureBox1, "Click for details")
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Black
        Me.PictureBox2.Location = New System.Drawing.Point(99, 67)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(75, 50)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 5
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Tag = "1"
        Me.ToolTip1.SetToolTip(Me.PictureBox2, "Click for details")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Location = New System.Drawing.Point(97, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Label2"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Black
        Me.PictureBox3.Location = New System.Drawing.Point(180, 67)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(75, 50)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox3.TabIndex = 7
        Me.PictureBox3.TabStop = False
        Me.PictureBox3.Tag = "2"
        Me.ToolTip1.SetToolTip(Me.PictureBox3, "Click for details")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Location = New System.Drawing.Point(178, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Label3"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.Black
        Me.PictureBox4.Location = New System.Drawing.Point(261, 67)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(75, 50)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox4.TabIndex = 9
        Me.PictureBox4.TabStop = False
        Me.PictureBox4.Tag = "3"
        Me.ToolTip1.SetToolTip(Me.PictureBox4, "Click for details")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Location = New System.Drawing.Point(259, 53)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(39, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Label4"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.Black
        Me.PictureBox5.Location = New System.Drawing.Point(342, 67)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(75, 50)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox5.TabIndex = 11
        Me.PictureBox5.TabStop = False
        Me.PictureBox5.Tag = "4"
        Me.ToolTip1.SetToolTip(Me.PictureBox5, "Click for details")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Location = New System.Drawing.Point(340, 53)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Label5"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.Color.Black
        Me.PictureBox6.Location = New System.Drawing.Point(18, 141)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(75, 50)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox6.TabIndex = 13
        Me.PictureBox6.TabStop = False
        Me.PictureBox6.Tag = "5"
        Me.ToolTip1.SetToolTip(Me.PictureBox6, "Click for details")
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(16, 127)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Label6"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox7
        '
        Me.PictureBox7.BackColor = System.Drawing.Color.Black
        Me.PictureBox7.Location = New System.Drawing.Point(99, 141)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(75, 50)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox7.TabIndex = 15
        Me.PictureBox7.TabStop = False
        Me.PictureBox7.Tag = "6"
        Me.ToolTip1.SetToolTip(Me.PictureBox7, "Click for details")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(97, 127)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(39, 13)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Label7"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox8
        '
        Me.PictureBox8.BackColor = System.Drawing.Color.Black
        Me.PictureBox8.Location = New System.Drawing.Point(180, 141)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(75, 50)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox8.TabIndex = 17
        Me.PictureBox8.TabStop = False
        Me.PictureBox8.Tag = "7"
        Me.ToolTip1.SetToolTip(Me.PictureBox8, "Click for details")
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(178, 127)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(39, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Label8"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox9
        '
        Me.PictureBox9.BackColor = System.Drawing.Color.Black
        Me.PictureBox9.Location = New System.Drawing.Point(261, 141)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(75, 50)
        Me.PictureBox9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox9.TabIndex = 19
        Me.PictureBox9.TabStop = False
        Me.PictureBox9.Tag = "8"
        Me.ToolTip1.SetToolTip(Me.PictureBox9, "Click for details")
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(259, 127)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(39, 13)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "Label9"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox10
        '
        Me.PictureBox10.BackColor = System.Drawing.Color.Black
        Me.PictureBox10.Location = New System.Drawing.Point(342, 141)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(75, 50)
        Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox10.TabIndex = 21
        Me.PictureBox10.TabStop = False
        Me.PictureBox10.Tag = "9"
        Me.ToolTip1.SetToolTip(Me.PictureBox10, "Click for details")
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(340, 127)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(45, 13)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Label10"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox11
        '
        Me.PictureBox11.BackColor = System.Drawing.Color.Black
        Me.PictureBox11.Location = New System.Drawing.Point(18, 216)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(75, 50)
        Me.PictureBox11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox11.TabIndex = 23
        Me.PictureBox11.TabStop = False
        Me.PictureBox11.Tag = "10"
        Me.ToolTip1.SetToolTip(Me.PictureBox11, "Click for details")
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(16, 202)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(45, 13)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "Label11"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox12
        '
        Me.PictureBox12.BackColor = System.Drawing.Color.Black
        Me.PictureBox12.Location = New System.Drawing.Point(99, 216)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(75, 50)
        Me.PictureBox12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox12.TabIndex = 25
        Me.PictureBox12.TabStop = False
        Me.PictureBox12.Tag = "11"
        Me.ToolTip1.SetToolTip(Me.PictureBox12, "Click for details")
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(97, 202)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(45, 13)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "Label12"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox13
        '
        Me.PictureBox13.BackColor = System.Drawing.Color.Black
        Me.PictureBox13.Location = New System.Drawing.Point(180, 216)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(75, 50)
        Me.PictureBox13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox13.TabIndex = 27
        Me.PictureBox13.TabStop = False
        Me.PictureBox13.Tag = "12"
        Me.ToolTip1.SetToolTip(Me.PictureBox13, "Click for details")
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(178, 202)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(45, 13)
        Me.Label13.TabIndex = 26
        Me.Label13.Text = "Label13"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox14
        '
        Me.PictureBox14.BackColor = System.Drawing.Color.Black
        Me.PictureBox14.Location = New System.Drawing.Point(261, 216)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(75, 50)
        Me.PictureBox14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox14.TabIndex = 29
        Me.PictureBox14.TabStop = False
        Me.PictureBox14.Tag = "13"
        Me.ToolTip1.SetToolTip(Me.PictureBox14, "Click for details")
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(259, 202)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(45, 13)
        Me.Label14.TabIndex = 28
        Me.Label14.Text = "Label14"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox15
        '
        Me.PictureBox15.BackColor = System.Drawing.Color.Black
        Me.PictureBox15.Location = New System.Drawing.Point(342, 216)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(75, 50)
        Me.PictureBox15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox15.TabIndex = 31
        Me.PictureBox15.TabStop = False
        Me.PictureBox15.Tag = "14"
        Me.ToolTip1.SetToolTip(Me.PictureBox15, "Click for details")
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(340, 202)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(45, 13)
        Me.Label15.TabIndex = 30
        Me.Label15.Text = "Label15"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox16
        '
        Me.PictureBox16.BackColor = System.Drawing.Color.Black
        Me.PictureBox16.Location = New System.Drawing.Point(18, 292)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(75, 50)
        Me.PictureBox16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox16.TabIndex = 33
        Me.PictureBox16.TabStop = False
        Me.PictureBox16.Tag = "15"
        Me.ToolTip1.SetToolTip(Me.PictureBox16, "Click for details")
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(16, 278)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(45, 13)
        Me.Label16.TabIndex = 32
        Me.Label16.Text = "Label16"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox17
        '
        Me.PictureBox17.BackColor = System.Drawing.Color.Black
        Me.PictureBox17.Location = New System.Drawing.Point(99, 292)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(75, 50)
        Me.PictureBox17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox17.TabIndex = 35
        Me.PictureBox17.TabStop = False
        Me.PictureBox17.Tag = "16"
        Me.ToolTip1.SetToolTip(Me.PictureBox17, "Click for details")
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(97, 278)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(45, 13)
        Me.Label17.TabIndex = 34
        Me.Label17.Text = "Label17"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox18
        '
        Me.PictureBox18.BackColor = System.Drawing.Color.Black
        Me.PictureBox18.Location = New System.Drawing.Point(180, 292)
        Me.PictureBox18.Name = "PictureBox18"
        Me.PictureBox18.Size = New System.Drawing.Size(75, 50)
        Me.PictureBox18.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox18.TabIndex = 37
        Me.PictureBox18.TabStop = False
        Me.PictureBox18.Tag = "17"
        Me.ToolTip1.SetToolTip(Me.PictureBox18, "Click for details")
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(178, 278)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(45, 13)
        Me.Label18.TabIndex = 36
        Me.Label18.Text = "Label18"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox19
        '
        Me.PictureBox19.BackColor = System.Drawing.Color.Black
        Me.PictureBox19.Location = New System.Drawing.Point(261, 292)
        Me.PictureBox19.Name = "PictureBox19"
        Me.PictureBox19.Size = New System.Drawing.Size(75, 50)
        Me.PictureBox19.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox19.TabIndex = 39
        Me.PictureBox19.TabStop = False
        Me.PictureBox19.Tag = "18"
        Me.ToolTip1.SetToolTip(Me.PictureBox19, "Click for details")
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(258, 278)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(45, 13)
        Me.Label19.TabIndex = 38
        Me.Label19.Text = "Label19"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox20
        '
        Me.PictureBox20.BackColor = System.Drawing.Color.Black
        Me.PictureBox20.Location = New System.Drawing.Point(342, 292)
        Me.PictureBox20.Name = "PictureBox20"
        Me.PictureBox20.Size = New System.Drawing.Size(75, 50)
        Me.PictureBox20.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox20.TabIndex = 41
        Me.PictureBox20.TabStop = False
        Me.PictureBox20.Tag = "19"
        Me.ToolTip1.SetToolTip(Me.PictureBox20, "Click for details")
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(340, 278)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(45, 13)
        Me.Label20.TabIndex = 40
        Me.Label20.Text = "Label20"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ListStatus
        '
        Me.ListStatus.AutoSize = True
        Me.ListStatus.Location = New System.Drawing.Point(12, 33)
        Me.ListStatus.Name = "ListStatus"
        Me.ListStatus.Size = New System.Drawing.Size(137, 13)
        Me.ListStatus.TabIndex = 42
        Me.ListStatus.Text = "99 targets meet your criteria"
        Me.ToolTip1.SetToolTip(Me.ListStatus, "Modify your criteria to present more or fewer targets")
        '
        'RowLast
        '
        Me.RowLast.BackColor = System.Drawing.Color.GhostWhite
        Me.RowLast.Location = New System.Drawing.Point(377, 18)
        Me.RowLast.Name = "RowLast"
        Me.RowLast.Size = New System.Drawing.Size(27, 23)
        Me.RowLast.TabIndex = 2
        Me.RowLast.Text = ">>"
        Me.ToolTip1.SetToolTip(Me.RowLast, "Move to the last page of targets")
        Me.RowLast.UseVisualStyleBackColor = False
        '
        'RowFirst
        '
        Me.RowFirst.BackColor = System.Drawing.Color.GhostWhite
        Me.RowFirst.Location = New System.Drawing.Point(5, 18)
        Me.RowFirst.Name = "RowFirst"
        Me.RowFirst.Size = New System.Drawing.Size(27, 23)
        Me.RowFirst.TabIndex = 1
        Me.RowFirst.Text = "<<"
        Me.ToolTip1.SetToolTip(Me.RowFirst, "Move to the first page of targets")
        Me.RowFirst.UseVisualStyleBackColor = False
        '
        'PageControl
        '
        Me.PageControl.Controls.Add(Me.PagePosn)
        Me.PageControl.Controls.Add(Me.RowFirst)
        Me.PageControl.Controls.Add(Me.RowLast)
        Me.PageControl.Location = New System.Drawing.Point(7, 429)
        Me.PageControl.Name = "PageControl"
        Me.PageControl.Size = New System.Drawing.Size(415, 52)
        Me.PageControl.TabIndex = 51
        Me.PageControl.TabStop = False
        Me.PageControl.Text = "Page"
        '
        'PagePosn
        '
        Me.PagePosn.Location = New System.Drawing.Point(35, 18)
        Me.PagePosn.Name = "PagePosn"
        Me.PagePosn.Size = New System.Drawing.Size(339, 22)
        Me.PagePosn.TabIndex = 66
        Me.ToolTip1.SetToolTip(Me.PagePosn, "Scroll through the target pages")
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.SortByTransit)
        Me.GroupBox4.Controls.Add(Me.SortBySize)
        Me.GroupBox4.Controls.Add(Me.SortByAvailability)
        Me.GroupBox4.Controls.Add(Me.SortByID)
        Me.GroupBox4.Controls.Add(Me.SortByPrecedence)
        Me.GroupBox4.Location = New System.Drawing.Point(7, 487)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(415, 52)
        Me.GroupBox4.TabIndex = 52
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Order"
        '
        'SortByTransit
        '
        Me.SortByTransit.BackColor = System.Drawing.Color.GhostWhite
        Me.SortByTransit.Location = New System.Drawing.Point(167, 19)
        Me.SortByTransit.Name = "SortByTransit"
        Me.SortByTransit.Size = New System.Drawing.Size(75, 23)
        Me.SortByTransit.TabIndex = 8
        Me.SortByTransit.Text = "Transit"
        Me.ToolTip1.SetToolTip(Me.SortByTransit, "Sort targets by their transit time")
        Me.SortByTransit.UseVisualStyleBackColor = False
        '
        'SortBySize
        '
        Me.SortBySize.BackColor = System.Drawing.Color.GhostWhite
        Me.SortBySize.Location = New System.Drawing.Point(248, 19)
        Me.SortBySize.Name = "SortBySize"
        Me.SortBySize.Size = New System.Drawing.Size(75, 23)
        Me.SortBySize.TabIndex = 9
        Me.SortBySize.Text = "Size"
        Me.ToolTip1.SetToolTip(Me.SortBySize, "Sort targets by their size")
        Me.SortBySize.UseVisualStyleBackColor = False
        '
        'SortByAvailability
        '
        Me.SortByAvailability.BackColor = System.Drawing.Color.GhostWhite
        Me.SortByAvailability.Location = New System.Drawing.Point(86, 19)
        Me.SortByAvailability.Name = "SortByAvailability"
        Me.SortByAvailability.Size = New System.Drawing.Size(75, 23)
        Me.SortByAvailability.TabIndex = 7
        Me.SortByAvailability.Text = "Availability"
        Me.ToolTip1.SetToolTip(Me.SortByAvailability, "Sort targets by the duration of their availability")
        Me.SortByAvailability.UseVisualStyleBackColor = False
        '
        'SortByID
        '
        Me.SortByID.BackColor = System.Drawing.Color.GhostWhite
        Me.SortByID.Location = New System.Drawing.Point(329, 19)
        Me.SortByID.Name = "SortByID"
        Me.SortByID.Size = New System.Drawing.Size(75, 23)
        Me.SortByID.TabIndex = 10
        Me.SortByID.Text = "ID"
        Me.ToolTip1.SetToolTip(Me.SortByID, "Sort targets by their ID")
        Me.SortByID.UseVisualStyleBackColor = False
        '
        'SortByPrecedence
        '
        Me.SortByPrecedence.BackColor = System.Drawing.Color.GhostWhite
        Me.SortByPrecedence.Location = New System.Drawing.Point(5, 19)
        Me.SortByPrecedence.Name = "SortByPrecedence"
        Me.SortByPrecedence.Size = New System.Drawing.Size(75, 23)
        Me.SortByPrecedence.TabIndex = 6
        Me.SortByPrecedence.Text = "Precedence"
        Me.ToolTip1.SetToolTip(Me.SortByPrecedence, "Sort targets by their time precedence for imaging")
        Me.SortByPrecedence.UseVisualStyleBackColor = False
        '
        'PictureBox21
        '
        Me.PictureBox21.BackColor = System.Drawing.Color.Black
        Me.PictureBox21.Location = New System.Drawing.Point(18, 365)
        Me.PictureBox21.Name = "PictureBox21"
        Me.PictureBox21.Size = New System.Drawing.Size(75, 50)
        Me.PictureBox21.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox21.TabIndex = 62
        Me.PictureBox21.TabStop = False
        Me.PictureBox21.Tag = "20"
        Me.ToolTip1.SetToolTip(Me.PictureBox21, "Click for details")
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(16, 351)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(45, 13)
        Me.Label21.TabIndex = 61
        Me.Label21.Text = "Label21"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox22
        '
        Me.PictureBox22.BackColor = System.Drawing.Color.Black
        Me.PictureBox22.Location = New System.Drawing.Point(99, 365)
        Me.PictureBox22.Name = "PictureBox22"
        Me.PictureBox22.Size = New System.Drawing.Size(75, 50)
        Me.PictureBox22.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox22.TabIndex = 60
        Me.PictureBox22.TabStop = False
        Me.PictureBox22.Tag = "21"
        Me.ToolTip1.SetToolTip(Me.PictureBox22, "Click for details")
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(97, 351)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(45, 13)
        Me.Label22.TabIndex = 59
        Me.Label22.Text = "Label22"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox23
        '
        Me.PictureBox23.BackColor = System.Drawing.Color.Black
        Me.PictureBox23.Location = New System.Drawing.Point(180, 365)
        Me.PictureBox23.Name = "PictureBox23"
        Me.PictureBox23.Size = New System.Drawing.Size(75, 50)
        Me.PictureBox23.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox23.TabIndex = 58
        Me.PictureBox23.TabStop = False
        Me.PictureBox23.Tag = "22"
        Me.ToolTip1.SetToolTip(Me.PictureBox23, "Click for details")
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(178, 351)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(45, 13)
        Me.Label23.TabIndex = 57
        Me.Label23.Text = "Label23"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox24
        '
        Me.PictureBox24.BackColor = System.Drawing.Color.Black
        Me.PictureBox24.Location = New System.Drawing.Point(261, 365)
        Me.PictureBox24.Name = "PictureBox24"
        Me.PictureBox24.Size = New System.Drawing.Size(75, 50)
        Me.PictureBox24.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox24.TabIndex = 56
        Me.PictureBox24.TabStop = False
        Me.PictureBox24.Tag = "23"
        Me.ToolTip1.SetToolTip(Me.PictureBox24, "Click for details")
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(258, 351)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(45, 13)
        Me.Label24.TabIndex = 55
        Me.Label24.Text = "Label24"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox25
        '
        Me.PictureBox25.BackColor = System.Drawing.Color.Black
        Me.PictureBox25.Location = New System.Drawing.Point(342, 365)
        Me.PictureBox25.Name = "PictureBox25"
        Me.PictureBox25.Size = New System.Drawing.Size(75, 50)
        Me.PictureBox25.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox25.TabIndex = 54
        Me.PictureBox25.TabStop = False
        Me.PictureBox25.Tag = "24"
        Me.ToolTip1.SetToolTip(Me.PictureBox25, "Click for details")
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(340, 351)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(45, 13)
        Me.Label25.TabIndex = 53
        Me.Label25.Text = "Label25"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PageStatus
        '
        Me.PageStatus.BackColor = System.Drawing.SystemColors.Control
        Me.PageStatus.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.PageStatus.Location = New System.Drawing.Point(316, 33)
        Me.PageStatus.Name = "PageStatus"
        Me.PageStatus.ReadOnly = True
        Me.PageStatus.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.PageStatus.Size = New System.Drawing.Size(100, 13)
        Me.PageStatus.TabIndex = 65
        Me.PageStatus.TabStop = False
        Me.PageStatus.Text = "Page 471 of 471"
        Me.ToolTip1.SetToolTip(Me.PageStatus, "Current page position and number of target pages")
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'FileMenuItem
        '
        Me.FileMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoadProfile, Me.SaveProfileToolStripMenuItem, Me.SaveProfileAs})
        Me.FileMenuItem.Name = "FileMenuItem"
        Me.FileMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.FileMenuItem.Text = "Profile"
        Me.FileMenuItem.ToolTipText = "Change profiles and other options"
        '
        'LoadProfile
        '
        Me.LoadProfile.Name = "LoadProfile"
        Me.LoadProfile.Size = New System.Drawing.Size(149, 22)
        Me.LoadProfile.Text = "Load Profile"
        Me.LoadProfile.ToolTipText = "Load a different profile (Site, Camera and Criteria values)"
        '
        'SaveProfileToolStripMenuItem
        '
        Me.SaveProfileToolStripMenuItem.Name = "SaveProfileToolStripMenuItem"
        Me.SaveProfileToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.SaveProfileToolStripMenuItem.Text = "Save Profile"
        Me.SaveProfileToolStripMenuItem.ToolTipText = "Update the current profile (Site, Camera and Criteria values)"
        '
        'SaveProfileAs
        '
        Me.SaveProfileAs.Name = "SaveProfileAs"
        Me.SaveProfileAs.Size = New System.Drawing.Size(149, 22)
        Me.SaveProfileAs.Text = "Save Profile As"
        Me.SaveProfileAs.ToolTipText = "Create a new profile (Site, Camera and Criteria values)"
        '
        'ObservatoryMenuItem
        '
        Me.ObservatoryMenuItem.Name = "ObservatoryMenuItem"
        Me.ObservatoryMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.ObservatoryMenuItem.Text = "Site"
        Me.ObservatoryMenuItem.ToolTipText = "View and modify the Site object(s)"
        '
        'CameraMenuItem
        '
        Me.CameraMenuItem.Name = "CameraMenuItem"
        Me.CameraMenuItem.Size = New System.Drawing.Size(55, 20)
        Me.CameraMenuItem.Text = "Camera"
        Me.CameraMenuItem.ToolTipText = "View and modify the Camera object(s)"
        '
        'CriteriaMenuItem
        '
        Me.CriteriaMenuItem.Name = "CriteriaMenuItem"
        Me.CriteriaMenuItem.Size = New System.Drawing.Size(51, 20)
        Me.CriteriaMenuItem.Text = "Criteria"
        Me.CriteriaMenuItem.ToolTipText = "View and modify criteria for selecting targets"
        '
        'SessionMenuItem
        '
        Me.SessionMenuItem.Name = "SessionMenuItem"
        Me.SessionMenuItem.Size = New System.Drawing.Size(56, 20)
        Me.SessionMenuItem.Text = "Session"
        Me.SessionMenuItem.ToolTipText = "View and modify the Session Plan"
        '
        'CloseAllToolStripMenuItem
        '
        Me.CloseAllToolStripMenuItem.Name = "CloseAllToolStripMenuItem"
        Me.CloseAllToolStripMenuItem.Size = New System.Drawing.Size(59, 20)
        Me.CloseAllToolStripMenuItem.Text = "Close All"
        '
        'HelpMenuItem
        '
        Me.HelpMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentToolStripMenuItem, Me.AutoUpdatesToolStripMenuItem, Me.AnnualDarkCycleToolStripMenuItem, Me.AboutCCDNavigatorToolStripMenuItem, Me.GetThumbsToolStripMenuItem, Me.MakeColorToolStripMenuItem})
        Me.HelpMenuItem.Name = "HelpMenuItem"
        Me.HelpMenuItem.Size = New System.Drawing.Size(41, 20)
        Me.HelpMenuItem.Text = "Help"
        '
        'ContentToolStripMenuItem
        '
        Me.ContentToolStripMenuItem.Name = "ContentToolStripMenuItem"
        Me.ContentToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.ContentToolStripMenuItem.Text = "Content"
        Me.ContentToolStripMenuItem.ToolTipText = "Browse the help files"
        '
        'AutoUpdatesToolStripMenuItem
        '
        Me.AutoUpdatesToolStripMenuItem.CheckOnClick = True
        Me.AutoUpdatesToolStripMenuItem.Name = "AutoUpdatesToolStripMenuItem"
        Me.AutoUpdatesToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.AutoUpdatesToolStripMenuItem.Text = "Auto updates"
        Me.AutoUpdatesToolStripMenuItem.ToolTipText = "Turn automatic updates on or off"
        '
        'AnnualDarkCycleToolStripMenuItem
        '
        Me.AnnualDarkCycleToolStripMenuItem.Name = "AnnualDarkCycleToolStripMenuItem"
        Me.AnnualDarkCycleToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.AnnualDarkCycleToolStripMenuItem.Text = "Dark Cycle Dates"
        Me.AnnualDarkCycleToolStripMenuItem.ToolTipText = "Get a list of Dark Cycle dates for the next 12 months"
        '
        'AboutCCDNavigatorToolStripMenuItem
        '
        Me.AboutCCDNavigatorToolStripMenuItem.Name = "AboutCCDNavigatorToolStripMenuItem"
        Me.AboutCCDNavigatorToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.AboutCCDNavigatorToolStripMenuItem.Text = "About CCDNavigator"
        Me.AboutCCDNavigatorToolStripMenuItem.ToolTipText = "Get info about the program including the version number"
        '
        'GetThumbsToolStripMenuItem
        '
        Me.GetThumbsToolStripMenuItem.Name = "GetThumbsToolStripMenuItem"
        Me.GetThumbsToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.GetThumbsToolStripMenuItem.Text = "Get Thumbs"
        '
        'MakeColorToolStripMenuItem
        '
        Me.MakeColorToolStripMenuItem.Name = "MakeColorToolStripMenuItem"
        Me.MakeColorToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.MakeColorToolStripMenuItem.Text = "Make Color"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenuItem, Me.ObservatoryMenuItem, Me.CameraMenuItem, Me.CriteriaMenuItem, Me.SessionMenuItem, Me.CloseAllToolStripMenuItem, Me.FindToolStripMenuItem, Me.HelpMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(432, 24)
        Me.MenuStrip1.TabIndex = 63
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FindToolStripMenuItem
        '
        Me.FindToolStripMenuItem.Name = "FindToolStripMenuItem"
        Me.FindToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.FindToolStripMenuItem.Text = "Find"
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.Description = "Browse to ""Thumbnails"" folder"
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(432, 551)
        Me.Controls.Add(Me.PageStatus)
        Me.Controls.Add(Me.PictureBox21)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.PictureBox22)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.PictureBox23)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.PictureBox24)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.PictureBox25)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.PageControl)
        Me.Controls.Add(Me.ListStatus)
        Me.Controls.Add(Me.PictureBox20)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.PictureBox19)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.PictureBox18)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.PictureBox17)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.PictureBox16)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.PictureBox15)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.PictureBox14)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.PictureBox13)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.PictureBox12)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.PictureBox11)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.PictureBox10)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.PictureBox9)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.PictureBox8)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.PictureBox7)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.PictureBox6)
        Me.Controls.Add(Me.Label6)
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
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximumSize = New System.Drawing.Size(440, 585)
        Me.MinimumSize = New System.Drawing.Size(440, 585)
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "CCDNavigator"
        Me.ToolTip1.SetToolTip(Me, "Choose targets for a session")
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PageControl.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox25, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
