Namespace CCDNavigator
Partial Class Camera
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Camera))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.LoadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GuiFOVI = New System.Windows.Forms.TextBox()
        Me.GuiGetSky6FOVI = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GuiGuiding = New System.Windows.Forms.ComboBox()
        Me.GuiType = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GuiInitAngle = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GuiRotator = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GuiAcquire = New System.Windows.Forms.ComboBox()
        Me.GuiFltrCountLbl = New System.Windows.Forms.Label()
        Me.GuiNFltrs = New System.Windows.Forms.NumericUpDown()
        Me.LblInitSeries = New System.Windows.Forms.Label()
        Me.GuiInitSeries = New System.Windows.Forms.ComboBox()
        Me.SeqLbl = New System.Windows.Forms.Label()
        Me.GuiSeqType = New System.Windows.Forms.ComboBox()
        Me.GuiFRL = New System.Windows.Forms.Label()
        Me.GuiBRL = New System.Windows.Forms.Label()
        Me.GuiFRefMag = New System.Windows.Forms.NumericUpDown()
        Me.GuiBRefMag = New System.Windows.Forms.NumericUpDown()
        Me.GuiFilters = New System.Windows.Forms.GroupBox()
        Me.EqualsButton = New System.Windows.Forms.Button()
        Me.Filter9 = New System.Windows.Forms.Button()
        Me.Filter8 = New System.Windows.Forms.Button()
        Me.Filter7 = New System.Windows.Forms.Button()
        Me.Filter6 = New System.Windows.Forms.Button()
        Me.Filter5 = New System.Windows.Forms.Button()
        Me.Filter4 = New System.Windows.Forms.Button()
        Me.Filter3 = New System.Windows.Forms.Button()
        Me.FltrExp5 = New System.Windows.Forms.NumericUpDown()
        Me.Filter2 = New System.Windows.Forms.Button()
        Me.Filter1 = New System.Windows.Forms.Button()
        Me.Filter0 = New System.Windows.Forms.Button()
        Me.FltrExp0 = New System.Windows.Forms.NumericUpDown()
        Me.FltrBin9 = New System.Windows.Forms.NumericUpDown()
        Me.FltrBin8 = New System.Windows.Forms.NumericUpDown()
        Me.FltrBin7 = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.FltrExp6 = New System.Windows.Forms.NumericUpDown()
        Me.FltrBin6 = New System.Windows.Forms.NumericUpDown()
        Me.FltrExp9 = New System.Windows.Forms.NumericUpDown()
        Me.FltrBin5 = New System.Windows.Forms.NumericUpDown()
        Me.FltrExp7 = New System.Windows.Forms.NumericUpDown()
        Me.FltrBin4 = New System.Windows.Forms.NumericUpDown()
        Me.FltrExp4 = New System.Windows.Forms.NumericUpDown()
        Me.FltrBin3 = New System.Windows.Forms.NumericUpDown()
        Me.FltrExp3 = New System.Windows.Forms.NumericUpDown()
        Me.FltrBin2 = New System.Windows.Forms.NumericUpDown()
        Me.FltrExp1 = New System.Windows.Forms.NumericUpDown()
        Me.FltrBin1 = New System.Windows.Forms.NumericUpDown()
        Me.FltrExp8 = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.FltrExp2 = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.FltrBin0 = New System.Windows.Forms.NumericUpDown()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.GuiFRefExp = New System.Windows.Forms.NumericUpDown()
        Me.GuiBRefExp = New System.Windows.Forms.NumericUpDown()
        Me.GuiExpL = New System.Windows.Forms.Label()
        Me.GuiMagL = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GuiPrefLbl = New System.Windows.Forms.Label()
        Me.GuiPref = New System.Windows.Forms.ComboBox()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Gui1x1Ohd = New System.Windows.Forms.NumericUpDown()
        Me.Gui2x2Ohd = New System.Windows.Forms.NumericUpDown()
        Me.Gui3x3Ohd = New System.Windows.Forms.NumericUpDown()
        Me.GuiOverhead = New System.Windows.Forms.NumericUpDown()
        Me.Gui1x1Lbl = New System.Windows.Forms.Label()
        Me.Gui2x2Lbl = New System.Windows.Forms.Label()
        Me.Gui3x3Lbl = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Groupbox3 = New System.Windows.Forms.GroupBox()
        Me.GuiImport = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.GuiInitAngle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.GuiNFltrs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GuiFRefMag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GuiBRefMag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GuiFilters.SuspendLayout()
        CType(Me.FltrExp5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FltrExp0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FltrBin9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FltrBin8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FltrBin7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FltrExp6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FltrBin6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FltrExp9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FltrBin5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FltrExp7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FltrBin4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FltrExp4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FltrBin3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FltrExp3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FltrBin2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FltrExp1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FltrBin1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FltrExp8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FltrExp2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FltrBin0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GuiFRefExp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GuiBRefExp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.Gui1x1Ohd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Gui2x2Ohd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Gui3x3Ohd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GuiOverhead, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Groupbox3.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(192, 473)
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
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        Me.ToolTip1.SetToolTip(Me.OK_Button, "Accept all camera parameters and return to the main window")
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        Me.ToolTip1.SetToolTip(Me.Cancel_Button, "Discard any camera parameter changes and return to the main window")
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoadToolStripMenuItem, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(529, 24)
        Me.MenuStrip1.TabIndex = 6
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'LoadToolStripMenuItem
        '
        Me.LoadToolStripMenuItem.Name = "LoadToolStripMenuItem"
        Me.LoadToolStripMenuItem.Size = New System.Drawing.Size(43, 20)
        Me.LoadToolStripMenuItem.Text = "Load"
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
        'GuiFOVI
        '
        Me.GuiFOVI.BackColor = System.Drawing.SystemColors.Control
        Me.GuiFOVI.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GuiFOVI.Location = New System.Drawing.Point(8, 52)
        Me.GuiFOVI.Name = "GuiFOVI"
        Me.GuiFOVI.ReadOnly = True
        Me.GuiFOVI.Size = New System.Drawing.Size(232, 13)
        Me.GuiFOVI.TabIndex = 15
        Me.GuiFOVI.Text = "RCOS + STL6303E"
        Me.GuiFOVI.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.GuiFOVI, "Name of the Field-Of-View Indicator choosen in TheSky that represents this camera" & _
        "")
        '
        'GuiGetSky6FOVI
        '
        Me.GuiGetSky6FOVI.Location = New System.Drawing.Point(94, 71)
        Me.GuiGetSky6FOVI.Name = "GuiGetSky6FOVI"
        Me.GuiGetSky6FOVI.Size = New System.Drawing.Size(144, 23)
        Me.GuiGetSky6FOVI.TabIndex = 14
        Me.GuiGetSky6FOVI.Text = "Choose and Calibrate FOVI"
        Me.ToolTip1.SetToolTip(Me.GuiGetSky6FOVI, "Choose and calibrate a Field-Of-View Indicator in TheSky that matches this camera" & _
        " configuration")
        Me.GuiGetSky6FOVI.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(94, 15)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Method"
        '
        'GuiGuiding
        '
        Me.GuiGuiding.AllowDrop = True
        Me.GuiGuiding.FormattingEnabled = True
        Me.GuiGuiding.Items.AddRange(New Object() {"Unguided", "Guidescope", "Off Axis Guided", "Self Guided"})
        Me.GuiGuiding.Location = New System.Drawing.Point(139, 12)
        Me.GuiGuiding.Name = "GuiGuiding"
        Me.GuiGuiding.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GuiGuiding.Size = New System.Drawing.Size(99, 21)
        Me.GuiGuiding.TabIndex = 16
        Me.GuiGuiding.Text = "Off Axis Guided"
        Me.ToolTip1.SetToolTip(Me.GuiGuiding, "Guiding arrangement (DSLR cannot use SelfGuided)")
        '
        'GuiType
        '
        Me.GuiType.AllowDrop = True
        Me.GuiType.FormattingEnabled = True
        Me.GuiType.Items.AddRange(New Object() {"CCD", "DSLR"})
        Me.GuiType.Location = New System.Drawing.Point(81, 19)
        Me.GuiType.Name = "GuiType"
        Me.GuiType.Size = New System.Drawing.Size(87, 21)
        Me.GuiType.TabIndex = 17
        Me.GuiType.Text = "CCD"
        Me.ToolTip1.SetToolTip(Me.GuiType, "Choose between CCD or DSLR camera types")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(70, 13)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "Camera Type"
        '
        'GuiInitAngle
        '
        Me.GuiInitAngle.DecimalPlaces = 1
        Me.GuiInitAngle.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.GuiInitAngle.Location = New System.Drawing.Point(81, 99)
        Me.GuiInitAngle.Maximum = New Decimal(New Integer() {3599, 0, 0, 65536})
        Me.GuiInitAngle.Name = "GuiInitAngle"
        Me.GuiInitAngle.Size = New System.Drawing.Size(87, 20)
        Me.GuiInitAngle.TabIndex = 12
        Me.GuiInitAngle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.GuiInitAngle, "Initial rotation angle of the camera for framing")
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(18, 102)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(61, 13)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Initial Angle"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GuiRotator)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.GuiAcquire)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.GuiInitAngle)
        Me.GroupBox1.Controls.Add(Me.GuiType)
        Me.GroupBox1.Controls.Add(Me.GuiFltrCountLbl)
        Me.GroupBox1.Controls.Add(Me.GuiNFltrs)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 27)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(246, 128)
        Me.GroupBox1.TabIndex = 20
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Properties"
        '
        'GuiRotator
        '
        Me.GuiRotator.AutoSize = True
        Me.GuiRotator.Location = New System.Drawing.Point(179, 101)
        Me.GuiRotator.Name = "GuiRotator"
        Me.GuiRotator.Size = New System.Drawing.Size(61, 17)
        Me.GuiRotator.TabIndex = 24
        Me.GuiRotator.Text = "Rotator"
        Me.ToolTip1.SetToolTip(Me.GuiRotator, "Set the initial frame count to ZERO for all filters")
        Me.GuiRotator.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 49)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(73, 13)
        Me.Label15.TabIndex = 23
        Me.Label15.Text = "Acquisition By"
        '
        'GuiAcquire
        '
        Me.GuiAcquire.AllowDrop = True
        Me.GuiAcquire.FormattingEnabled = True
        Me.GuiAcquire.Items.AddRange(New Object() {"CCDAP", "ACP", "CCDSoft", "MaximDL"})
        Me.GuiAcquire.Location = New System.Drawing.Point(81, 46)
        Me.GuiAcquire.Name = "GuiAcquire"
        Me.GuiAcquire.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GuiAcquire.Size = New System.Drawing.Size(87, 21)
        Me.GuiAcquire.TabIndex = 22
        Me.GuiAcquire.Text = "CCDAP"
        Me.ToolTip1.SetToolTip(Me.GuiAcquire, "Software used for image acquisition")
        '
        'GuiFltrCountLbl
        '
        Me.GuiFltrCountLbl.AutoSize = True
        Me.GuiFltrCountLbl.Location = New System.Drawing.Point(19, 75)
        Me.GuiFltrCountLbl.Name = "GuiFltrCountLbl"
        Me.GuiFltrCountLbl.Size = New System.Drawing.Size(56, 13)
        Me.GuiFltrCountLbl.TabIndex = 21
        Me.GuiFltrCountLbl.Text = "# of Filters"
        '
        'GuiNFltrs
        '
        Me.GuiNFltrs.Location = New System.Drawing.Point(81, 73)
        Me.GuiNFltrs.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.GuiNFltrs.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.GuiNFltrs.Name = "GuiNFltrs"
        Me.GuiNFltrs.Size = New System.Drawing.Size(87, 20)
        Me.GuiNFltrs.TabIndex = 20
        Me.GuiNFltrs.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.GuiNFltrs, "Number of filters in the camera")
        Me.GuiNFltrs.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'LblInitSeries
        '
        Me.LblInitSeries.AutoSize = True
        Me.LblInitSeries.Location = New System.Drawing.Point(116, 48)
        Me.LblInitSeries.Name = "LblInitSeries"
        Me.LblInitSeries.Size = New System.Drawing.Size(36, 13)
        Me.LblInitSeries.TabIndex = 26
        Me.LblInitSeries.Text = "Series"
        Me.ToolTip1.SetToolTip(Me.LblInitSeries, "Initial series type for each target's camera setting")
        '
        'GuiInitSeries
        '
        Me.GuiInitSeries.AllowDrop = True
        Me.GuiInitSeries.FormattingEnabled = True
        Me.GuiInitSeries.Items.AddRange(New Object() {"ZERO", "L", "RGB", "LRGB", "NB", "H"})
        Me.GuiInitSeries.Location = New System.Drawing.Point(154, 45)
        Me.GuiInitSeries.Name = "GuiInitSeries"
        Me.GuiInitSeries.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GuiInitSeries.Size = New System.Drawing.Size(73, 21)
        Me.GuiInitSeries.TabIndex = 25
        Me.GuiInitSeries.Text = "LRGB"
        Me.ToolTip1.SetToolTip(Me.GuiInitSeries, "Initial frame count allocation mode")
        '
        'SeqLbl
        '
        Me.SeqLbl.AutoSize = True
        Me.SeqLbl.Location = New System.Drawing.Point(96, 21)
        Me.SeqLbl.Name = "SeqLbl"
        Me.SeqLbl.Size = New System.Drawing.Size(56, 13)
        Me.SeqLbl.TabIndex = 21
        Me.SeqLbl.Text = "Sequence"
        Me.ToolTip1.SetToolTip(Me.SeqLbl, "Initial sequence type for each target's camera settings")
        '
        'GuiSeqType
        '
        Me.GuiSeqType.AllowDrop = True
        Me.GuiSeqType.FormattingEnabled = True
        Me.GuiSeqType.Items.AddRange(New Object() {"Staircase", "Shuffle"})
        Me.GuiSeqType.Location = New System.Drawing.Point(154, 18)
        Me.GuiSeqType.Name = "GuiSeqType"
        Me.GuiSeqType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GuiSeqType.Size = New System.Drawing.Size(73, 21)
        Me.GuiSeqType.TabIndex = 20
        Me.GuiSeqType.Text = "Staircase"
        Me.ToolTip1.SetToolTip(Me.GuiSeqType, "Staircase sequencing (filters are ordered by elevation priority) or Shuffle seque" & _
        "ncing (cycles repeatedly through the filters)")
        '
        'GuiFRL
        '
        Me.GuiFRL.AutoSize = True
        Me.GuiFRL.Location = New System.Drawing.Point(9, 158)
        Me.GuiFRL.Name = "GuiFRL"
        Me.GuiFRL.Size = New System.Drawing.Size(83, 13)
        Me.GuiFRL.TabIndex = 23
        Me.GuiFRL.Text = "Faint Reference"
        '
        'GuiBRL
        '
        Me.GuiBRL.AutoSize = True
        Me.GuiBRL.Location = New System.Drawing.Point(5, 132)
        Me.GuiBRL.Name = "GuiBRL"
        Me.GuiBRL.Size = New System.Drawing.Size(87, 13)
        Me.GuiBRL.TabIndex = 22
        Me.GuiBRL.Text = "Bright Reference"
        '
        'GuiFRefMag
        '
        Me.GuiFRefMag.DecimalPlaces = 2
        Me.GuiFRefMag.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.GuiFRefMag.Location = New System.Drawing.Point(94, 155)
        Me.GuiFRefMag.Maximum = New Decimal(New Integer() {14, 0, 0, 0})
        Me.GuiFRefMag.Minimum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.GuiFRefMag.Name = "GuiFRefMag"
        Me.GuiFRefMag.Size = New System.Drawing.Size(58, 20)
        Me.GuiFRefMag.TabIndex = 21
        Me.GuiFRefMag.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.GuiFRefMag, "Faint  reference magnitude for calculating autoguider exposures")
        Me.GuiFRefMag.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'GuiBRefMag
        '
        Me.GuiBRefMag.DecimalPlaces = 2
        Me.GuiBRefMag.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.GuiBRefMag.Location = New System.Drawing.Point(94, 129)
        Me.GuiBRefMag.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.GuiBRefMag.Minimum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.GuiBRefMag.Name = "GuiBRefMag"
        Me.GuiBRefMag.Size = New System.Drawing.Size(58, 20)
        Me.GuiBRefMag.TabIndex = 20
        Me.GuiBRefMag.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.GuiBRefMag, "Bright reference magnitude for calculating autoguider exposures")
        Me.GuiBRefMag.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'GuiFilters
        '
        Me.GuiFilters.Controls.Add(Me.EqualsButton)
        Me.GuiFilters.Controls.Add(Me.LblInitSeries)
        Me.GuiFilters.Controls.Add(Me.Filter9)
        Me.GuiFilters.Controls.Add(Me.GuiInitSeries)
        Me.GuiFilters.Controls.Add(Me.Filter8)
        Me.GuiFilters.Controls.Add(Me.Filter7)
        Me.GuiFilters.Controls.Add(Me.Filter6)
        Me.GuiFilters.Controls.Add(Me.Filter5)
        Me.GuiFilters.Controls.Add(Me.Filter4)
        Me.GuiFilters.Controls.Add(Me.Filter3)
        Me.GuiFilters.Controls.Add(Me.FltrExp5)
        Me.GuiFilters.Controls.Add(Me.GuiSeqType)
        Me.GuiFilters.Controls.Add(Me.SeqLbl)
        Me.GuiFilters.Controls.Add(Me.Filter2)
        Me.GuiFilters.Controls.Add(Me.Filter1)
        Me.GuiFilters.Controls.Add(Me.Filter0)
        Me.GuiFilters.Controls.Add(Me.FltrExp0)
        Me.GuiFilters.Controls.Add(Me.FltrBin9)
        Me.GuiFilters.Controls.Add(Me.FltrBin8)
        Me.GuiFilters.Controls.Add(Me.FltrBin7)
        Me.GuiFilters.Controls.Add(Me.Label12)
        Me.GuiFilters.Controls.Add(Me.FltrExp6)
        Me.GuiFilters.Controls.Add(Me.FltrBin6)
        Me.GuiFilters.Controls.Add(Me.FltrExp9)
        Me.GuiFilters.Controls.Add(Me.FltrBin5)
        Me.GuiFilters.Controls.Add(Me.FltrExp7)
        Me.GuiFilters.Controls.Add(Me.FltrBin4)
        Me.GuiFilters.Controls.Add(Me.FltrExp4)
        Me.GuiFilters.Controls.Add(Me.FltrBin3)
        Me.GuiFilters.Controls.Add(Me.FltrExp3)
        Me.GuiFilters.Controls.Add(Me.FltrBin2)
        Me.GuiFilters.Controls.Add(Me.FltrExp1)
        Me.GuiFilters.Controls.Add(Me.FltrBin1)
        Me.GuiFilters.Controls.Add(Me.FltrExp8)
        Me.GuiFilters.Controls.Add(Me.Label11)
        Me.GuiFilters.Controls.Add(Me.FltrExp2)
        Me.GuiFilters.Controls.Add(Me.Label10)
        Me.GuiFilters.Controls.Add(Me.FltrBin0)
        Me.GuiFilters.Location = New System.Drawing.Point(275, 27)
        Me.GuiFilters.Name = "GuiFilters"
        Me.GuiFilters.Size = New System.Drawing.Size(242, 354)
        Me.GuiFilters.TabIndex = 22
        Me.GuiFilters.TabStop = False
        Me.GuiFilters.Text = "Initial Session Exposure Parameters"
        Me.ToolTip1.SetToolTip(Me.GuiFilters, "Initial parameters - Sequence, series, binning and exposure can be modified for e" & _
        "ach target in the session plan")
        '
        'EqualsButton
        '
        Me.EqualsButton.Location = New System.Drawing.Point(218, 127)
        Me.EqualsButton.Name = "EqualsButton"
        Me.EqualsButton.Size = New System.Drawing.Size(20, 20)
        Me.EqualsButton.TabIndex = 115
        Me.EqualsButton.Text = "="
        Me.ToolTip1.SetToolTip(Me.EqualsButton, "Set binning and exposure for all filters based on the filters above")
        Me.EqualsButton.UseVisualStyleBackColor = True
        '
        'Filter9
        '
        Me.Filter9.Location = New System.Drawing.Point(9, 320)
        Me.Filter9.Name = "Filter9"
        Me.Filter9.Size = New System.Drawing.Size(79, 23)
        Me.Filter9.TabIndex = 113
        Me.Filter9.Tag = "9"
        Me.Filter9.Text = "Hb"
        Me.ToolTip1.SetToolTip(Me.Filter9, "Click to change the filter name, color and other properties")
        Me.Filter9.UseVisualStyleBackColor = True
        '
        'Filter8
        '
        Me.Filter8.Location = New System.Drawing.Point(9, 295)
        Me.Filter8.Name = "Filter8"
        Me.Filter8.Size = New System.Drawing.Size(79, 23)
        Me.Filter8.TabIndex = 112
        Me.Filter8.Tag = "8"
        Me.Filter8.Text = "V"
        Me.ToolTip1.SetToolTip(Me.Filter8, "Click to change the filter name, color and other properties")
        Me.Filter8.UseVisualStyleBackColor = True
        '
        'Filter7
        '
        Me.Filter7.Location = New System.Drawing.Point(9, 269)
        Me.Filter7.Name = "Filter7"
        Me.Filter7.Size = New System.Drawing.Size(79, 23)
        Me.Filter7.TabIndex = 111
        Me.Filter7.Tag = "7"
        Me.Filter7.Text = "O3"
        Me.ToolTip1.SetToolTip(Me.Filter7, "Click to change the filter name, color and other properties")
        Me.Filter7.UseVisualStyleBackColor = True
        '
        'Filter6
        '
        Me.Filter6.Location = New System.Drawing.Point(9, 243)
        Me.Filter6.Name = "Filter6"
        Me.Filter6.Size = New System.Drawing.Size(79, 23)
        Me.Filter6.TabIndex = 110
        Me.Filter6.Tag = "6"
        Me.Filter6.Text = "S2"
        Me.ToolTip1.SetToolTip(Me.Filter6, "Click to change the filter name, color and other properties")
        Me.Filter6.UseVisualStyleBackColor = True
        '
        'Filter5
        '
        Me.Filter5.Location = New System.Drawing.Point(9, 217)
        Me.Filter5.Name = "Filter5"
        Me.Filter5.Size = New System.Drawing.Size(79, 23)
        Me.Filter5.TabIndex = 109
        Me.Filter5.Tag = "5"
        Me.Filter5.Text = "C"
        Me.ToolTip1.SetToolTip(Me.Filter5, "Click to change the filter name, color and other properties")
        Me.Filter5.UseVisualStyleBackColor = True
        '
        'Filter4
        '
        Me.Filter4.Location = New System.Drawing.Point(9, 191)
        Me.Filter4.Name = "Filter4"
        Me.Filter4.Size = New System.Drawing.Size(79, 23)
        Me.Filter4.TabIndex = 108
        Me.Filter4.Tag = "4"
        Me.Filter4.Text = "H"
        Me.ToolTip1.SetToolTip(Me.Filter4, "Click to change the filter name, color and other properties")
        Me.Filter4.UseVisualStyleBackColor = True
        '
        'Filter3
        '
        Me.Filter3.Location = New System.Drawing.Point(9, 165)
        Me.Filter3.Name = "Filter3"
        Me.Filter3.Size = New System.Drawing.Size(79, 23)
        Me.Filter3.TabIndex = 107
        Me.Filter3.Tag = "3"
        Me.Filter3.Text = "B"
        Me.ToolTip1.SetToolTip(Me.Filter3, "Click to change the filter name, color and other properties")
        Me.Filter3.UseVisualStyleBackColor = True
        '
        'FltrExp5
        '
        Me.FltrExp5.Location = New System.Drawing.Point(141, 217)
        Me.FltrExp5.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.FltrExp5.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FltrExp5.Name = "FltrExp5"
        Me.FltrExp5.Size = New System.Drawing.Size(73, 20)
        Me.FltrExp5.TabIndex = 50
        Me.FltrExp5.Tag = "5"
        Me.FltrExp5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FltrExp5, "Initial exposure in seconds for this filter")
        Me.FltrExp5.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Filter2
        '
        Me.Filter2.Location = New System.Drawing.Point(9, 139)
        Me.Filter2.Name = "Filter2"
        Me.Filter2.Size = New System.Drawing.Size(79, 23)
        Me.Filter2.TabIndex = 106
        Me.Filter2.Tag = "2"
        Me.Filter2.Text = "G"
        Me.ToolTip1.SetToolTip(Me.Filter2, "Click to change the filter name, color and other properties")
        Me.Filter2.UseVisualStyleBackColor = True
        '
        'Filter1
        '
        Me.Filter1.Location = New System.Drawing.Point(9, 113)
        Me.Filter1.Name = "Filter1"
        Me.Filter1.Size = New System.Drawing.Size(79, 23)
        Me.Filter1.TabIndex = 105
        Me.Filter1.Tag = "1"
        Me.Filter1.Text = "R"
        Me.ToolTip1.SetToolTip(Me.Filter1, "Click to change the filter name, color and other properties")
        Me.Filter1.UseVisualStyleBackColor = True
        '
        'Filter0
        '
        Me.Filter0.Location = New System.Drawing.Point(9, 87)
        Me.Filter0.Name = "Filter0"
        Me.Filter0.Size = New System.Drawing.Size(79, 23)
        Me.Filter0.TabIndex = 104
        Me.Filter0.Tag = "0"
        Me.Filter0.Text = "L"
        Me.ToolTip1.SetToolTip(Me.Filter0, "Click to change the filter name, color and other properties")
        Me.Filter0.UseVisualStyleBackColor = True
        '
        'FltrExp0
        '
        Me.FltrExp0.Location = New System.Drawing.Point(141, 87)
        Me.FltrExp0.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.FltrExp0.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FltrExp0.Name = "FltrExp0"
        Me.FltrExp0.Size = New System.Drawing.Size(73, 20)
        Me.FltrExp0.TabIndex = 44
        Me.FltrExp0.Tag = "0"
        Me.FltrExp0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FltrExp0, "Initial exposure in seconds for this filter")
        Me.FltrExp0.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'FltrBin9
        '
        Me.FltrBin9.Location = New System.Drawing.Point(94, 322)
        Me.FltrBin9.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.FltrBin9.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FltrBin9.Name = "FltrBin9"
        Me.FltrBin9.Size = New System.Drawing.Size(38, 20)
        Me.FltrBin9.TabIndex = 43
        Me.FltrBin9.Tag = "9"
        Me.FltrBin9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FltrBin9, "Initial binning mode for this filter (1x1, 2x2 or 3x3)")
        Me.FltrBin9.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'FltrBin8
        '
        Me.FltrBin8.Location = New System.Drawing.Point(95, 296)
        Me.FltrBin8.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.FltrBin8.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FltrBin8.Name = "FltrBin8"
        Me.FltrBin8.Size = New System.Drawing.Size(38, 20)
        Me.FltrBin8.TabIndex = 42
        Me.FltrBin8.Tag = "8"
        Me.FltrBin8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FltrBin8, "Initial binning mode for this filter (1x1, 2x2 or 3x3)")
        Me.FltrBin8.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'FltrBin7
        '
        Me.FltrBin7.Location = New System.Drawing.Point(95, 270)
        Me.FltrBin7.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.FltrBin7.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FltrBin7.Name = "FltrBin7"
        Me.FltrBin7.Size = New System.Drawing.Size(38, 20)
        Me.FltrBin7.TabIndex = 41
        Me.FltrBin7.Tag = "7"
        Me.FltrBin7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FltrBin7, "Initial binning mode for this filter (1x1, 2x2 or 3x3)")
        Me.FltrBin7.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(144, 72)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(65, 13)
        Me.Label12.TabIndex = 45
        Me.Label12.Text = "Exposure (s)"
        Me.ToolTip1.SetToolTip(Me.Label12, "Initial exposure for each filter")
        '
        'FltrExp6
        '
        Me.FltrExp6.Location = New System.Drawing.Point(141, 243)
        Me.FltrExp6.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.FltrExp6.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FltrExp6.Name = "FltrExp6"
        Me.FltrExp6.Size = New System.Drawing.Size(73, 20)
        Me.FltrExp6.TabIndex = 51
        Me.FltrExp6.Tag = "6"
        Me.FltrExp6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FltrExp6, "Initial exposure in seconds for this filter")
        Me.FltrExp6.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'FltrBin6
        '
        Me.FltrBin6.Location = New System.Drawing.Point(94, 244)
        Me.FltrBin6.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.FltrBin6.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FltrBin6.Name = "FltrBin6"
        Me.FltrBin6.Size = New System.Drawing.Size(38, 20)
        Me.FltrBin6.TabIndex = 40
        Me.FltrBin6.Tag = "6"
        Me.FltrBin6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FltrBin6, "Initial binning mode for this filter (1x1, 2x2 or 3x3)")
        Me.FltrBin6.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'FltrExp9
        '
        Me.FltrExp9.Location = New System.Drawing.Point(141, 322)
        Me.FltrExp9.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.FltrExp9.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FltrExp9.Name = "FltrExp9"
        Me.FltrExp9.Size = New System.Drawing.Size(73, 20)
        Me.FltrExp9.TabIndex = 54
        Me.FltrExp9.Tag = "9"
        Me.FltrExp9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FltrExp9, "Initial exposure in seconds for this filter")
        Me.FltrExp9.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'FltrBin5
        '
        Me.FltrBin5.Location = New System.Drawing.Point(94, 218)
        Me.FltrBin5.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.FltrBin5.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FltrBin5.Name = "FltrBin5"
        Me.FltrBin5.Size = New System.Drawing.Size(38, 20)
        Me.FltrBin5.TabIndex = 39
        Me.FltrBin5.Tag = "5"
        Me.FltrBin5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FltrBin5, "Initial binning mode for this filter (1x1, 2x2 or 3x3)")
        Me.FltrBin5.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'FltrExp7
        '
        Me.FltrExp7.Location = New System.Drawing.Point(141, 269)
        Me.FltrExp7.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.FltrExp7.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FltrExp7.Name = "FltrExp7"
        Me.FltrExp7.Size = New System.Drawing.Size(73, 20)
        Me.FltrExp7.TabIndex = 52
        Me.FltrExp7.Tag = "7"
        Me.FltrExp7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FltrExp7, "Initial exposure in seconds for this filter")
        Me.FltrExp7.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'FltrBin4
        '
        Me.FltrBin4.Location = New System.Drawing.Point(94, 192)
        Me.FltrBin4.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.FltrBin4.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FltrBin4.Name = "FltrBin4"
        Me.FltrBin4.Size = New System.Drawing.Size(38, 20)
        Me.FltrBin4.TabIndex = 38
        Me.FltrBin4.Tag = "4"
        Me.FltrBin4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FltrBin4, "Initial binning mode for this filter (1x1, 2x2 or 3x3)")
        Me.FltrBin4.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'FltrExp4
        '
        Me.FltrExp4.Location = New System.Drawing.Point(141, 191)
        Me.FltrExp4.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.FltrExp4.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FltrExp4.Name = "FltrExp4"
        Me.FltrExp4.Size = New System.Drawing.Size(73, 20)
        Me.FltrExp4.TabIndex = 49
        Me.FltrExp4.Tag = "4"
        Me.FltrExp4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FltrExp4, "Initial exposure in seconds for this filter")
        Me.FltrExp4.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'FltrBin3
        '
        Me.FltrBin3.Location = New System.Drawing.Point(94, 166)
        Me.FltrBin3.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.FltrBin3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FltrBin3.Name = "FltrBin3"
        Me.FltrBin3.Size = New System.Drawing.Size(38, 20)
        Me.FltrBin3.TabIndex = 37
        Me.FltrBin3.Tag = "3"
        Me.FltrBin3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FltrBin3, "Initial binning mode for this filter (1x1, 2x2 or 3x3)")
        Me.FltrBin3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'FltrExp3
        '
        Me.FltrExp3.Location = New System.Drawing.Point(141, 165)
        Me.FltrExp3.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.FltrExp3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FltrExp3.Name = "FltrExp3"
        Me.FltrExp3.Size = New System.Drawing.Size(73, 20)
        Me.FltrExp3.TabIndex = 48
        Me.FltrExp3.Tag = "3"
        Me.FltrExp3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FltrExp3, "Initial exposure in seconds for this filter")
        Me.FltrExp3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'FltrBin2
        '
        Me.FltrBin2.Location = New System.Drawing.Point(94, 140)
        Me.FltrBin2.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.FltrBin2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FltrBin2.Name = "FltrBin2"
        Me.FltrBin2.Size = New System.Drawing.Size(38, 20)
        Me.FltrBin2.TabIndex = 36
        Me.FltrBin2.Tag = "2"
        Me.FltrBin2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FltrBin2, "Initial binning mode for this filter (1x1, 2x2 or 3x3)")
        Me.FltrBin2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'FltrExp1
        '
        Me.FltrExp1.Location = New System.Drawing.Point(141, 113)
        Me.FltrExp1.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.FltrExp1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FltrExp1.Name = "FltrExp1"
        Me.FltrExp1.Size = New System.Drawing.Size(73, 20)
        Me.FltrExp1.TabIndex = 46
        Me.FltrExp1.Tag = "1"
        Me.FltrExp1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FltrExp1, "Initial exposure in seconds for this filter")
        Me.FltrExp1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'FltrBin1
        '
        Me.FltrBin1.Location = New System.Drawing.Point(94, 114)
        Me.FltrBin1.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.FltrBin1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FltrBin1.Name = "FltrBin1"
        Me.FltrBin1.Size = New System.Drawing.Size(38, 20)
        Me.FltrBin1.TabIndex = 35
        Me.FltrBin1.Tag = "1"
        Me.FltrBin1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FltrBin1, "Initial binning mode for this filter (1x1, 2x2 or 3x3)")
        Me.FltrBin1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'FltrExp8
        '
        Me.FltrExp8.Location = New System.Drawing.Point(141, 295)
        Me.FltrExp8.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.FltrExp8.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FltrExp8.Name = "FltrExp8"
        Me.FltrExp8.Size = New System.Drawing.Size(73, 20)
        Me.FltrExp8.TabIndex = 53
        Me.FltrExp8.Tag = "8"
        Me.FltrExp8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FltrExp8, "Initial exposure in seconds for this filter")
        Me.FltrExp8.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(32, 72)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(35, 13)
        Me.Label11.TabIndex = 34
        Me.Label11.Text = "Name"
        Me.ToolTip1.SetToolTip(Me.Label11, "Filter names")
        '
        'FltrExp2
        '
        Me.FltrExp2.Location = New System.Drawing.Point(141, 139)
        Me.FltrExp2.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.FltrExp2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FltrExp2.Name = "FltrExp2"
        Me.FltrExp2.Size = New System.Drawing.Size(73, 20)
        Me.FltrExp2.TabIndex = 47
        Me.FltrExp2.Tag = "2"
        Me.FltrExp2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FltrExp2, "Initial exposure in seconds for this filter")
        Me.FltrExp2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(91, 72)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(42, 13)
        Me.Label10.TabIndex = 33
        Me.Label10.Text = "Binning"
        Me.ToolTip1.SetToolTip(Me.Label10, "Filter binning")
        '
        'FltrBin0
        '
        Me.FltrBin0.Location = New System.Drawing.Point(94, 88)
        Me.FltrBin0.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.FltrBin0.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FltrBin0.Name = "FltrBin0"
        Me.FltrBin0.Size = New System.Drawing.Size(38, 20)
        Me.FltrBin0.TabIndex = 32
        Me.FltrBin0.Tag = "0"
        Me.FltrBin0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FltrBin0, "Initial binning mode for this filter (1x1, 2x2 or 3x3)")
        Me.FltrBin0.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'GuiFRefExp
        '
        Me.GuiFRefExp.DecimalPlaces = 2
        Me.GuiFRefExp.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.GuiFRefExp.Location = New System.Drawing.Point(158, 156)
        Me.GuiFRefExp.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.GuiFRefExp.Name = "GuiFRefExp"
        Me.GuiFRefExp.Size = New System.Drawing.Size(80, 20)
        Me.GuiFRefExp.TabIndex = 25
        Me.GuiFRefExp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.GuiFRefExp, "Autoguider exposure that yields good guiding for the faint reference guide star")
        Me.GuiFRefExp.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'GuiBRefExp
        '
        Me.GuiBRefExp.DecimalPlaces = 2
        Me.GuiBRefExp.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.GuiBRefExp.Location = New System.Drawing.Point(158, 130)
        Me.GuiBRefExp.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.GuiBRefExp.Name = "GuiBRefExp"
        Me.GuiBRefExp.Size = New System.Drawing.Size(80, 20)
        Me.GuiBRefExp.TabIndex = 24
        Me.GuiBRefExp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.GuiBRefExp, "Autoguider exposure that yields good guiding for the bright reference guide star")
        Me.GuiBRefExp.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'GuiExpL
        '
        Me.GuiExpL.AutoSize = True
        Me.GuiExpL.Location = New System.Drawing.Point(160, 114)
        Me.GuiExpL.Name = "GuiExpL"
        Me.GuiExpL.Size = New System.Drawing.Size(65, 13)
        Me.GuiExpL.TabIndex = 26
        Me.GuiExpL.Text = "Exposure (s)"
        '
        'GuiMagL
        '
        Me.GuiMagL.AutoSize = True
        Me.GuiMagL.Location = New System.Drawing.Point(94, 113)
        Me.GuiMagL.Name = "GuiMagL"
        Me.GuiMagL.Size = New System.Drawing.Size(57, 13)
        Me.GuiMagL.TabIndex = 27
        Me.GuiMagL.Text = "Magnitude"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GuiFOVI)
        Me.GroupBox2.Controls.Add(Me.GuiPrefLbl)
        Me.GroupBox2.Controls.Add(Me.GuiMagL)
        Me.GroupBox2.Controls.Add(Me.GuiGuiding)
        Me.GroupBox2.Controls.Add(Me.GuiPref)
        Me.GroupBox2.Controls.Add(Me.GuiGetSky6FOVI)
        Me.GroupBox2.Controls.Add(Me.GuiExpL)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.GuiFRefExp)
        Me.GroupBox2.Controls.Add(Me.GuiBRefMag)
        Me.GroupBox2.Controls.Add(Me.GuiBRefExp)
        Me.GroupBox2.Controls.Add(Me.GuiFRefMag)
        Me.GroupBox2.Controls.Add(Me.GuiFRL)
        Me.GroupBox2.Controls.Add(Me.GuiBRL)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 161)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(246, 220)
        Me.GroupBox2.TabIndex = 23
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Guiding"
        '
        'GuiPrefLbl
        '
        Me.GuiPrefLbl.AutoSize = True
        Me.GuiPrefLbl.Location = New System.Drawing.Point(4, 191)
        Me.GuiPrefLbl.Name = "GuiPrefLbl"
        Me.GuiPrefLbl.Size = New System.Drawing.Size(106, 13)
        Me.GuiPrefLbl.TabIndex = 29
        Me.GuiPrefLbl.Text = "Exposure Preference"
        '
        'GuiPref
        '
        Me.GuiPref.AllowDrop = True
        Me.GuiPref.FormattingEnabled = True
        Me.GuiPref.Items.AddRange(New Object() {"Short", "Medium", "Long"})
        Me.GuiPref.Location = New System.Drawing.Point(112, 187)
        Me.GuiPref.Name = "GuiPref"
        Me.GuiPref.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GuiPref.Size = New System.Drawing.Size(99, 21)
        Me.GuiPref.TabIndex = 28
        Me.GuiPref.Text = "Short"
        Me.ToolTip1.SetToolTip(Me.GuiPref, "Autoguider exposure calculation preference")
        '
        'Gui1x1Ohd
        '
        Me.Gui1x1Ohd.DecimalPlaces = 1
        Me.Gui1x1Ohd.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.Gui1x1Ohd.Location = New System.Drawing.Point(130, 42)
        Me.Gui1x1Ohd.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.Gui1x1Ohd.Name = "Gui1x1Ohd"
        Me.Gui1x1Ohd.Size = New System.Drawing.Size(63, 20)
        Me.Gui1x1Ohd.TabIndex = 24
        Me.Gui1x1Ohd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Gui1x1Ohd, "Number of seconds required to download a 1x1 binned image")
        Me.Gui1x1Ohd.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Gui2x2Ohd
        '
        Me.Gui2x2Ohd.DecimalPlaces = 1
        Me.Gui2x2Ohd.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.Gui2x2Ohd.Location = New System.Drawing.Point(199, 42)
        Me.Gui2x2Ohd.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.Gui2x2Ohd.Name = "Gui2x2Ohd"
        Me.Gui2x2Ohd.Size = New System.Drawing.Size(63, 20)
        Me.Gui2x2Ohd.TabIndex = 25
        Me.Gui2x2Ohd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Gui2x2Ohd, "Number of seconds required to download a 2x2 binned image")
        Me.Gui2x2Ohd.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Gui3x3Ohd
        '
        Me.Gui3x3Ohd.DecimalPlaces = 1
        Me.Gui3x3Ohd.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.Gui3x3Ohd.Location = New System.Drawing.Point(268, 42)
        Me.Gui3x3Ohd.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.Gui3x3Ohd.Name = "Gui3x3Ohd"
        Me.Gui3x3Ohd.Size = New System.Drawing.Size(63, 20)
        Me.Gui3x3Ohd.TabIndex = 26
        Me.Gui3x3Ohd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Gui3x3Ohd, "Number of seconds required to download a 3x3 binned image")
        Me.Gui3x3Ohd.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'GuiOverhead
        '
        Me.GuiOverhead.DecimalPlaces = 1
        Me.GuiOverhead.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.GuiOverhead.Location = New System.Drawing.Point(21, 42)
        Me.GuiOverhead.Name = "GuiOverhead"
        Me.GuiOverhead.Size = New System.Drawing.Size(63, 20)
        Me.GuiOverhead.TabIndex = 27
        Me.GuiOverhead.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.GuiOverhead, "Percentage of session lost to activities such as focusing, slewing, plate solving" & _
        ", etc.")
        '
        'Gui1x1Lbl
        '
        Me.Gui1x1Lbl.AutoSize = True
        Me.Gui1x1Lbl.Location = New System.Drawing.Point(143, 27)
        Me.Gui1x1Lbl.Name = "Gui1x1Lbl"
        Me.Gui1x1Lbl.Size = New System.Drawing.Size(24, 13)
        Me.Gui1x1Lbl.TabIndex = 28
        Me.Gui1x1Lbl.Text = "1x1"
        '
        'Gui2x2Lbl
        '
        Me.Gui2x2Lbl.AutoSize = True
        Me.Gui2x2Lbl.Location = New System.Drawing.Point(212, 27)
        Me.Gui2x2Lbl.Name = "Gui2x2Lbl"
        Me.Gui2x2Lbl.Size = New System.Drawing.Size(24, 13)
        Me.Gui2x2Lbl.TabIndex = 29
        Me.Gui2x2Lbl.Text = "2x2"
        '
        'Gui3x3Lbl
        '
        Me.Gui3x3Lbl.AutoSize = True
        Me.Gui3x3Lbl.Location = New System.Drawing.Point(281, 27)
        Me.Gui3x3Lbl.Name = "Gui3x3Lbl"
        Me.Gui3x3Lbl.Size = New System.Drawing.Size(24, 13)
        Me.Gui3x3Lbl.TabIndex = 30
        Me.Gui3x3Lbl.Text = "3x3"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(200, 14)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(69, 13)
        Me.Label18.TabIndex = 30
        Me.Label18.Text = "Download (s)"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(18, 27)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(71, 13)
        Me.Label19.TabIndex = 31
        Me.Label19.Text = "Overhead (%)"
        '
        'Groupbox3
        '
        Me.Groupbox3.Controls.Add(Me.GuiImport)
        Me.Groupbox3.Controls.Add(Me.Label19)
        Me.Groupbox3.Controls.Add(Me.Label18)
        Me.Groupbox3.Controls.Add(Me.Gui1x1Lbl)
        Me.Groupbox3.Controls.Add(Me.Gui1x1Ohd)
        Me.Groupbox3.Controls.Add(Me.Gui3x3Lbl)
        Me.Groupbox3.Controls.Add(Me.Gui2x2Ohd)
        Me.Groupbox3.Controls.Add(Me.Gui3x3Ohd)
        Me.Groupbox3.Controls.Add(Me.GuiOverhead)
        Me.Groupbox3.Controls.Add(Me.Gui2x2Lbl)
        Me.Groupbox3.Location = New System.Drawing.Point(12, 387)
        Me.Groupbox3.Name = "Groupbox3"
        Me.Groupbox3.Size = New System.Drawing.Size(505, 76)
        Me.Groupbox3.TabIndex = 32
        Me.Groupbox3.TabStop = False
        Me.Groupbox3.Text = "Session Real-Time Modelling"
        '
        'GuiImport
        '
        Me.GuiImport.Location = New System.Drawing.Point(367, 39)
        Me.GuiImport.Name = "GuiImport"
        Me.GuiImport.Size = New System.Drawing.Size(103, 23)
        Me.GuiImport.TabIndex = 32
        Me.GuiImport.Text = "CCDAP Import"
        Me.ToolTip1.SetToolTip(Me.GuiImport, "Select and parse a CCDAP log to extract session modeling parameters")
        Me.GuiImport.UseVisualStyleBackColor = True
        '
        'Camera
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(529, 514)
        Me.Controls.Add(Me.Groupbox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GuiFilters)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(535, 546)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(535, 546)
        Me.Name = "Camera"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Camera"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.GuiInitAngle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.GuiNFltrs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GuiFRefMag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GuiBRefMag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GuiFilters.ResumeLayout(False)
        Me.GuiFilters.PerformLayout()
        CType(Me.FltrExp5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FltrExp0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FltrBin9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FltrBin8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FltrBin7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FltrExp6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FltrBin6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FltrExp9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FltrBin5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FltrExp7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FltrBin4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FltrExp4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FltrBin3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FltrExp3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FltrBin2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FltrExp1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FltrBin1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FltrExp8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FltrExp2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FltrBin0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GuiFRefExp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GuiBRefExp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.Gui1x1Ohd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Gui2x2Ohd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Gui3x3Ohd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GuiOverhead, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Groupbox3.ResumeLayout(False)
        Me.Groupbox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
