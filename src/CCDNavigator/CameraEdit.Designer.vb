Namespace CCDNavigator
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CameraEdit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CameraEdit))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.Filter9 = New System.Windows.Forms.Button
        Me.Filter8 = New System.Windows.Forms.Button
        Me.Filter7 = New System.Windows.Forms.Button
        Me.Filter6 = New System.Windows.Forms.Button
        Me.Filter5 = New System.Windows.Forms.Button
        Me.Filter4 = New System.Windows.Forms.Button
        Me.Filter3 = New System.Windows.Forms.Button
        Me.Filter2 = New System.Windows.Forms.Button
        Me.Filter1 = New System.Windows.Forms.Button
        Me.Filter0 = New System.Windows.Forms.Button
        Me.FltrExp9 = New System.Windows.Forms.NumericUpDown
        Me.SeqLbl = New System.Windows.Forms.Label
        Me.FltrExp8 = New System.Windows.Forms.NumericUpDown
        Me.FltrExp7 = New System.Windows.Forms.NumericUpDown
        Me.GuiSeqType = New System.Windows.Forms.ComboBox
        Me.FltrExp6 = New System.Windows.Forms.NumericUpDown
        Me.FltrExp5 = New System.Windows.Forms.NumericUpDown
        Me.FltrExp4 = New System.Windows.Forms.NumericUpDown
        Me.FltrExp3 = New System.Windows.Forms.NumericUpDown
        Me.FltrExp2 = New System.Windows.Forms.NumericUpDown
        Me.FltrExp1 = New System.Windows.Forms.NumericUpDown
        Me.Label12 = New System.Windows.Forms.Label
        Me.FltrExp0 = New System.Windows.Forms.NumericUpDown
        Me.FltrBin9 = New System.Windows.Forms.NumericUpDown
        Me.FltrBin8 = New System.Windows.Forms.NumericUpDown
        Me.FltrBin7 = New System.Windows.Forms.NumericUpDown
        Me.FltrBin6 = New System.Windows.Forms.NumericUpDown
        Me.FltrBin5 = New System.Windows.Forms.NumericUpDown
        Me.FltrBin4 = New System.Windows.Forms.NumericUpDown
        Me.FltrBin3 = New System.Windows.Forms.NumericUpDown
        Me.FltrBin2 = New System.Windows.Forms.NumericUpDown
        Me.FltrBin1 = New System.Windows.Forms.NumericUpDown
        Me.Label11 = New System.Windows.Forms.Label
        Me.BinLbl = New System.Windows.Forms.Label
        Me.FltrBin0 = New System.Windows.Forms.NumericUpDown
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GuiInitSeries = New System.Windows.Forms.ComboBox
        Me.SeriesLbl = New System.Windows.Forms.Label
        Me.EqualsButton = New System.Windows.Forms.Button
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.FltrExp9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FltrExp8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FltrExp7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FltrExp6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FltrExp5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FltrExp4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FltrExp3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FltrExp2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FltrExp1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FltrExp0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FltrBin9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FltrBin8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FltrBin7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FltrBin6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FltrBin5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FltrBin4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FltrBin3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FltrBin2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FltrBin1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FltrBin0, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(54, 346)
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
        Me.ToolTip1.SetToolTip(Me.OK_Button, "Accept any changes and return to the Session menu" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "All targets will be re-initialized")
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
        Me.ToolTip1.SetToolTip(Me.Cancel_Button, "Discard all changes and return to the session menu")
        '
        'Filter9
        '
        Me.Filter9.Location = New System.Drawing.Point(22, 314)
        Me.Filter9.Name = "Filter9"
        Me.Filter9.Size = New System.Drawing.Size(79, 23)
        Me.Filter9.TabIndex = 113
        Me.Filter9.Tag = "9"
        Me.Filter9.Text = "Hb"
        Me.ToolTip1.SetToolTip(Me.Filter9, "Filter name")
        Me.Filter9.UseVisualStyleBackColor = True
        '
        'Filter8
        '
        Me.Filter8.Location = New System.Drawing.Point(22, 289)
        Me.Filter8.Name = "Filter8"
        Me.Filter8.Size = New System.Drawing.Size(79, 23)
        Me.Filter8.TabIndex = 112
        Me.Filter8.Tag = "8"
        Me.Filter8.Text = "V"
        Me.ToolTip1.SetToolTip(Me.Filter8, "Filter name")
        Me.Filter8.UseVisualStyleBackColor = True
        '
        'Filter7
        '
        Me.Filter7.Location = New System.Drawing.Point(22, 263)
        Me.Filter7.Name = "Filter7"
        Me.Filter7.Size = New System.Drawing.Size(79, 23)
        Me.Filter7.TabIndex = 111
        Me.Filter7.Tag = "7"
        Me.Filter7.Text = "O3"
        Me.ToolTip1.SetToolTip(Me.Filter7, "Filter name")
        Me.Filter7.UseVisualStyleBackColor = True
        '
        'Filter6
        '
        Me.Filter6.Location = New System.Drawing.Point(22, 237)
        Me.Filter6.Name = "Filter6"
        Me.Filter6.Size = New System.Drawing.Size(79, 23)
        Me.Filter6.TabIndex = 110
        Me.Filter6.Tag = "6"
        Me.Filter6.Text = "S2"
        Me.ToolTip1.SetToolTip(Me.Filter6, "Filter name")
        Me.Filter6.UseVisualStyleBackColor = True
        '
        'Filter5
        '
        Me.Filter5.Location = New System.Drawing.Point(22, 211)
        Me.Filter5.Name = "Filter5"
        Me.Filter5.Size = New System.Drawing.Size(79, 23)
        Me.Filter5.TabIndex = 109
        Me.Filter5.Tag = "5"
        Me.Filter5.Text = "C"
        Me.ToolTip1.SetToolTip(Me.Filter5, "Filter name")
        Me.Filter5.UseVisualStyleBackColor = True
        '
        'Filter4
        '
        Me.Filter4.Location = New System.Drawing.Point(22, 185)
        Me.Filter4.Name = "Filter4"
        Me.Filter4.Size = New System.Drawing.Size(79, 23)
        Me.Filter4.TabIndex = 108
        Me.Filter4.Tag = "4"
        Me.Filter4.Text = "H"
        Me.ToolTip1.SetToolTip(Me.Filter4, "Filter name")
        Me.Filter4.UseVisualStyleBackColor = True
        '
        'Filter3
        '
        Me.Filter3.Location = New System.Drawing.Point(22, 159)
        Me.Filter3.Name = "Filter3"
        Me.Filter3.Size = New System.Drawing.Size(79, 23)
        Me.Filter3.TabIndex = 107
        Me.Filter3.Tag = "3"
        Me.Filter3.Text = "B"
        Me.ToolTip1.SetToolTip(Me.Filter3, "Filter name")
        Me.Filter3.UseVisualStyleBackColor = True
        '
        'Filter2
        '
        Me.Filter2.Location = New System.Drawing.Point(22, 133)
        Me.Filter2.Name = "Filter2"
        Me.Filter2.Size = New System.Drawing.Size(79, 23)
        Me.Filter2.TabIndex = 106
        Me.Filter2.Tag = "2"
        Me.Filter2.Text = "G"
        Me.ToolTip1.SetToolTip(Me.Filter2, "Filter name")
        Me.Filter2.UseVisualStyleBackColor = True
        '
        'Filter1
        '
        Me.Filter1.Location = New System.Drawing.Point(22, 107)
        Me.Filter1.Name = "Filter1"
        Me.Filter1.Size = New System.Drawing.Size(79, 23)
        Me.Filter1.TabIndex = 105
        Me.Filter1.Tag = "1"
        Me.Filter1.Text = "R"
        Me.ToolTip1.SetToolTip(Me.Filter1, "Filter name")
        Me.Filter1.UseVisualStyleBackColor = True
        '
        'Filter0
        '
        Me.Filter0.Location = New System.Drawing.Point(22, 81)
        Me.Filter0.Name = "Filter0"
        Me.Filter0.Size = New System.Drawing.Size(79, 23)
        Me.Filter0.TabIndex = 104
        Me.Filter0.Tag = "0"
        Me.Filter0.Text = "L"
        Me.ToolTip1.SetToolTip(Me.Filter0, "Filter name")
        Me.Filter0.UseVisualStyleBackColor = True
        '
        'FltrExp9
        '
        Me.FltrExp9.Location = New System.Drawing.Point(148, 316)
        Me.FltrExp9.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.FltrExp9.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FltrExp9.Name = "FltrExp9"
        Me.FltrExp9.Size = New System.Drawing.Size(73, 20)
        Me.FltrExp9.TabIndex = 54
        Me.FltrExp9.Tag = "9"
        Me.FltrExp9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FltrExp9, "Exposure in seconds for this filter name")
        Me.FltrExp9.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'SeqLbl
        '
        Me.SeqLbl.AutoSize = True
        Me.SeqLbl.Location = New System.Drawing.Point(96, 16)
        Me.SeqLbl.Name = "SeqLbl"
        Me.SeqLbl.Size = New System.Drawing.Size(56, 13)
        Me.SeqLbl.TabIndex = 21
        Me.SeqLbl.Text = "Sequence"
        Me.ToolTip1.SetToolTip(Me.SeqLbl, "Select ""Staircase"" or ""Shuffle"" sequence for this target")
        '
        'FltrExp8
        '
        Me.FltrExp8.Location = New System.Drawing.Point(148, 289)
        Me.FltrExp8.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.FltrExp8.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FltrExp8.Name = "FltrExp8"
        Me.FltrExp8.Size = New System.Drawing.Size(73, 20)
        Me.FltrExp8.TabIndex = 53
        Me.FltrExp8.Tag = "8"
        Me.FltrExp8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FltrExp8, "Exposure in seconds for this filter name")
        Me.FltrExp8.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'FltrExp7
        '
        Me.FltrExp7.Location = New System.Drawing.Point(148, 263)
        Me.FltrExp7.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.FltrExp7.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FltrExp7.Name = "FltrExp7"
        Me.FltrExp7.Size = New System.Drawing.Size(73, 20)
        Me.FltrExp7.TabIndex = 52
        Me.FltrExp7.Tag = "7"
        Me.FltrExp7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FltrExp7, "Exposure in seconds for this filter name")
        Me.FltrExp7.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'GuiSeqType
        '
        Me.GuiSeqType.AllowDrop = True
        Me.GuiSeqType.FormattingEnabled = True
        Me.GuiSeqType.Items.AddRange(New Object() {"Staircase", "Shuffle"})
        Me.GuiSeqType.Location = New System.Drawing.Point(154, 12)
        Me.GuiSeqType.Name = "GuiSeqType"
        Me.GuiSeqType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GuiSeqType.Size = New System.Drawing.Size(73, 21)
        Me.GuiSeqType.TabIndex = 20
        Me.GuiSeqType.Text = "Staircase"
        Me.ToolTip1.SetToolTip(Me.GuiSeqType, "Staircase sequencing (filters are ordered by elevation priority) or Shuffle sequen" & _
                "cing (cycles repeatedly through the filters)")
        '
        'FltrExp6
        '
        Me.FltrExp6.Location = New System.Drawing.Point(148, 237)
        Me.FltrExp6.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.FltrExp6.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FltrExp6.Name = "FltrExp6"
        Me.FltrExp6.Size = New System.Drawing.Size(73, 20)
        Me.FltrExp6.TabIndex = 51
        Me.FltrExp6.Tag = "6"
        Me.FltrExp6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FltrExp6, "Exposure in seconds for this filter name")
        Me.FltrExp6.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'FltrExp5
        '
        Me.FltrExp5.Location = New System.Drawing.Point(148, 211)
        Me.FltrExp5.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.FltrExp5.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FltrExp5.Name = "FltrExp5"
        Me.FltrExp5.Size = New System.Drawing.Size(73, 20)
        Me.FltrExp5.TabIndex = 50
        Me.FltrExp5.Tag = "5"
        Me.FltrExp5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FltrExp5, "Exposure in seconds for this filter name")
        Me.FltrExp5.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'FltrExp4
        '
        Me.FltrExp4.Location = New System.Drawing.Point(148, 185)
        Me.FltrExp4.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.FltrExp4.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FltrExp4.Name = "FltrExp4"
        Me.FltrExp4.Size = New System.Drawing.Size(73, 20)
        Me.FltrExp4.TabIndex = 49
        Me.FltrExp4.Tag = "4"
        Me.FltrExp4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FltrExp4, "Exposure in seconds for this filter name")
        Me.FltrExp4.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'FltrExp3
        '
        Me.FltrExp3.Location = New System.Drawing.Point(148, 159)
        Me.FltrExp3.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.FltrExp3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FltrExp3.Name = "FltrExp3"
        Me.FltrExp3.Size = New System.Drawing.Size(73, 20)
        Me.FltrExp3.TabIndex = 48
        Me.FltrExp3.Tag = "3"
        Me.FltrExp3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FltrExp3, "Exposure in seconds for this filter name")
        Me.FltrExp3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'FltrExp2
        '
        Me.FltrExp2.Location = New System.Drawing.Point(148, 133)
        Me.FltrExp2.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.FltrExp2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FltrExp2.Name = "FltrExp2"
        Me.FltrExp2.Size = New System.Drawing.Size(73, 20)
        Me.FltrExp2.TabIndex = 47
        Me.FltrExp2.Tag = "2"
        Me.FltrExp2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FltrExp2, "Exposure in seconds for this filter name")
        Me.FltrExp2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'FltrExp1
        '
        Me.FltrExp1.Location = New System.Drawing.Point(148, 107)
        Me.FltrExp1.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.FltrExp1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FltrExp1.Name = "FltrExp1"
        Me.FltrExp1.Size = New System.Drawing.Size(73, 20)
        Me.FltrExp1.TabIndex = 46
        Me.FltrExp1.Tag = "1"
        Me.FltrExp1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FltrExp1, "Exposure in seconds for this filter name")
        Me.FltrExp1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(148, 66)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(65, 13)
        Me.Label12.TabIndex = 45
        Me.Label12.Text = "Exposure (s)"
        Me.ToolTip1.SetToolTip(Me.Label12, "Exposure in seconds for this filter name")
        '
        'FltrExp0
        '
        Me.FltrExp0.Location = New System.Drawing.Point(148, 81)
        Me.FltrExp0.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.FltrExp0.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FltrExp0.Name = "FltrExp0"
        Me.FltrExp0.Size = New System.Drawing.Size(73, 20)
        Me.FltrExp0.TabIndex = 44
        Me.FltrExp0.Tag = "0"
        Me.FltrExp0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FltrExp0, "Exposure in seconds for this filter name")
        Me.FltrExp0.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'FltrBin9
        '
        Me.FltrBin9.Location = New System.Drawing.Point(104, 316)
        Me.FltrBin9.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.FltrBin9.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FltrBin9.Name = "FltrBin9"
        Me.FltrBin9.Size = New System.Drawing.Size(38, 20)
        Me.FltrBin9.TabIndex = 43
        Me.FltrBin9.Tag = "9"
        Me.FltrBin9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FltrBin9, "Binning for this filter name")
        Me.FltrBin9.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'FltrBin8
        '
        Me.FltrBin8.Location = New System.Drawing.Point(105, 290)
        Me.FltrBin8.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.FltrBin8.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FltrBin8.Name = "FltrBin8"
        Me.FltrBin8.Size = New System.Drawing.Size(38, 20)
        Me.FltrBin8.TabIndex = 42
        Me.FltrBin8.Tag = "8"
        Me.FltrBin8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FltrBin8, "Binning for this filter name")
        Me.FltrBin8.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'FltrBin7
        '
        Me.FltrBin7.Location = New System.Drawing.Point(105, 264)
        Me.FltrBin7.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.FltrBin7.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FltrBin7.Name = "FltrBin7"
        Me.FltrBin7.Size = New System.Drawing.Size(38, 20)
        Me.FltrBin7.TabIndex = 41
        Me.FltrBin7.Tag = "7"
        Me.FltrBin7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FltrBin7, "Binning for this filter name")
        Me.FltrBin7.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'FltrBin6
        '
        Me.FltrBin6.Location = New System.Drawing.Point(104, 238)
        Me.FltrBin6.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.FltrBin6.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FltrBin6.Name = "FltrBin6"
        Me.FltrBin6.Size = New System.Drawing.Size(38, 20)
        Me.FltrBin6.TabIndex = 40
        Me.FltrBin6.Tag = "6"
        Me.FltrBin6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FltrBin6, "Binning for this filter name")
        Me.FltrBin6.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'FltrBin5
        '
        Me.FltrBin5.Location = New System.Drawing.Point(104, 212)
        Me.FltrBin5.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.FltrBin5.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FltrBin5.Name = "FltrBin5"
        Me.FltrBin5.Size = New System.Drawing.Size(38, 20)
        Me.FltrBin5.TabIndex = 39
        Me.FltrBin5.Tag = "5"
        Me.FltrBin5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FltrBin5, "Binning for this filter name")
        Me.FltrBin5.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'FltrBin4
        '
        Me.FltrBin4.Location = New System.Drawing.Point(104, 186)
        Me.FltrBin4.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.FltrBin4.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FltrBin4.Name = "FltrBin4"
        Me.FltrBin4.Size = New System.Drawing.Size(38, 20)
        Me.FltrBin4.TabIndex = 38
        Me.FltrBin4.Tag = "4"
        Me.FltrBin4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FltrBin4, "Binning for this filter name")
        Me.FltrBin4.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'FltrBin3
        '
        Me.FltrBin3.Location = New System.Drawing.Point(104, 160)
        Me.FltrBin3.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.FltrBin3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FltrBin3.Name = "FltrBin3"
        Me.FltrBin3.Size = New System.Drawing.Size(38, 20)
        Me.FltrBin3.TabIndex = 37
        Me.FltrBin3.Tag = "3"
        Me.FltrBin3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FltrBin3, "Binning for this filter name")
        Me.FltrBin3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'FltrBin2
        '
        Me.FltrBin2.Location = New System.Drawing.Point(104, 134)
        Me.FltrBin2.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.FltrBin2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FltrBin2.Name = "FltrBin2"
        Me.FltrBin2.Size = New System.Drawing.Size(38, 20)
        Me.FltrBin2.TabIndex = 36
        Me.FltrBin2.Tag = "2"
        Me.FltrBin2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FltrBin2, "Binning for this filter name")
        Me.FltrBin2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'FltrBin1
        '
        Me.FltrBin1.Location = New System.Drawing.Point(104, 108)
        Me.FltrBin1.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.FltrBin1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FltrBin1.Name = "FltrBin1"
        Me.FltrBin1.Size = New System.Drawing.Size(38, 20)
        Me.FltrBin1.TabIndex = 35
        Me.FltrBin1.Tag = "1"
        Me.FltrBin1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FltrBin1, "Binning for this filter name")
        Me.FltrBin1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(42, 66)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(35, 13)
        Me.Label11.TabIndex = 34
        Me.Label11.Text = "Name"
        Me.ToolTip1.SetToolTip(Me.Label11, "Filter names")
        '
        'BinLbl
        '
        Me.BinLbl.AutoSize = True
        Me.BinLbl.Location = New System.Drawing.Point(98, 66)
        Me.BinLbl.Name = "BinLbl"
        Me.BinLbl.Size = New System.Drawing.Size(42, 13)
        Me.BinLbl.TabIndex = 33
        Me.BinLbl.Text = "Binning"
        Me.ToolTip1.SetToolTip(Me.BinLbl, "Binning for this filter name")
        '
        'FltrBin0
        '
        Me.FltrBin0.Location = New System.Drawing.Point(104, 82)
        Me.FltrBin0.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.FltrBin0.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FltrBin0.Name = "FltrBin0"
        Me.FltrBin0.Size = New System.Drawing.Size(38, 20)
        Me.FltrBin0.TabIndex = 32
        Me.FltrBin0.Tag = "0"
        Me.FltrBin0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.FltrBin0, "Binning for this filter name")
        Me.FltrBin0.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'GuiInitSeries
        '
        Me.GuiInitSeries.AllowDrop = True
        Me.GuiInitSeries.FormattingEnabled = True
        Me.GuiInitSeries.Items.AddRange(New Object() {"ZERO", "L", "RGB", "LRGB", "NB", "H"})
        Me.GuiInitSeries.Location = New System.Drawing.Point(154, 40)
        Me.GuiInitSeries.Name = "GuiInitSeries"
        Me.GuiInitSeries.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GuiInitSeries.Size = New System.Drawing.Size(73, 21)
        Me.GuiInitSeries.TabIndex = 114
        Me.GuiInitSeries.Text = "LRGB"
        Me.ToolTip1.SetToolTip(Me.GuiInitSeries, "Initial frame count allocation mode")
        '
        'SeriesLbl
        '
        Me.SeriesLbl.AutoSize = True
        Me.SeriesLbl.Location = New System.Drawing.Point(117, 43)
        Me.SeriesLbl.Name = "SeriesLbl"
        Me.SeriesLbl.Size = New System.Drawing.Size(36, 13)
        Me.SeriesLbl.TabIndex = 115
        Me.SeriesLbl.Text = "Series"
        Me.ToolTip1.SetToolTip(Me.SeriesLbl, "Initial frame count allocation mode")
        '
        'EqualsButton
        '
        Me.EqualsButton.Location = New System.Drawing.Point(225, 119)
        Me.EqualsButton.Name = "EqualsButton"
        Me.EqualsButton.Size = New System.Drawing.Size(20, 20)
        Me.EqualsButton.TabIndex = 116
        Me.EqualsButton.Text = "="
        Me.ToolTip1.SetToolTip(Me.EqualsButton, "Set binning and exposure for all filters based on the filters above")
        Me.EqualsButton.UseVisualStyleBackColor = True
        '
        'CameraEdit
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(255, 387)
        Me.Controls.Add(Me.EqualsButton)
        Me.Controls.Add(Me.SeriesLbl)
        Me.Controls.Add(Me.GuiInitSeries)
        Me.Controls.Add(Me.Filter9)
        Me.Controls.Add(Me.Filter8)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Filter7)
        Me.Controls.Add(Me.FltrExp2)
        Me.Controls.Add(Me.Filter6)
        Me.Controls.Add(Me.FltrBin0)
        Me.Controls.Add(Me.Filter5)
        Me.Controls.Add(Me.BinLbl)
        Me.Controls.Add(Me.Filter4)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Filter3)
        Me.Controls.Add(Me.FltrBin1)
        Me.Controls.Add(Me.Filter2)
        Me.Controls.Add(Me.FltrBin2)
        Me.Controls.Add(Me.Filter1)
        Me.Controls.Add(Me.FltrBin3)
        Me.Controls.Add(Me.Filter0)
        Me.Controls.Add(Me.FltrBin4)
        Me.Controls.Add(Me.FltrExp9)
        Me.Controls.Add(Me.FltrBin5)
        Me.Controls.Add(Me.SeqLbl)
        Me.Controls.Add(Me.FltrBin6)
        Me.Controls.Add(Me.FltrExp8)
        Me.Controls.Add(Me.FltrBin7)
        Me.Controls.Add(Me.FltrExp7)
        Me.Controls.Add(Me.FltrBin8)
        Me.Controls.Add(Me.GuiSeqType)
        Me.Controls.Add(Me.FltrBin9)
        Me.Controls.Add(Me.FltrExp6)
        Me.Controls.Add(Me.FltrExp0)
        Me.Controls.Add(Me.FltrExp5)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.FltrExp4)
        Me.Controls.Add(Me.FltrExp1)
        Me.Controls.Add(Me.FltrExp3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(261, 419)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(261, 419)
        Me.Name = "CameraEdit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Exposure Settings"
        Me.ToolTip1.SetToolTip(Me, "Exposure settings and binning")
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.FltrExp9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FltrExp8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FltrExp7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FltrExp6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FltrExp5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FltrExp4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FltrExp3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FltrExp2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FltrExp1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FltrExp0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FltrBin9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FltrBin8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FltrBin7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FltrBin6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FltrBin5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FltrBin4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FltrBin3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FltrBin2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FltrBin1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FltrBin0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Filter9 As System.Windows.Forms.Button
    Friend WithEvents Filter8 As System.Windows.Forms.Button
    Friend WithEvents Filter7 As System.Windows.Forms.Button
    Friend WithEvents Filter6 As System.Windows.Forms.Button
    Friend WithEvents Filter5 As System.Windows.Forms.Button
    Friend WithEvents Filter4 As System.Windows.Forms.Button
    Friend WithEvents Filter3 As System.Windows.Forms.Button
    Friend WithEvents Filter2 As System.Windows.Forms.Button
    Friend WithEvents Filter1 As System.Windows.Forms.Button
    Friend WithEvents Filter0 As System.Windows.Forms.Button
    Friend WithEvents FltrExp9 As System.Windows.Forms.NumericUpDown
    Friend WithEvents SeqLbl As System.Windows.Forms.Label
    Friend WithEvents FltrExp8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FltrExp7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents GuiSeqType As System.Windows.Forms.ComboBox
    Friend WithEvents FltrExp6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FltrExp5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FltrExp4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FltrExp3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FltrExp2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FltrExp1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents FltrExp0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FltrBin9 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FltrBin8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FltrBin7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FltrBin6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FltrBin5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FltrBin4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FltrBin3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FltrBin2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FltrBin1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents BinLbl As System.Windows.Forms.Label
    Friend WithEvents FltrBin0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GuiInitSeries As System.Windows.Forms.ComboBox
    Friend WithEvents SeriesLbl As System.Windows.Forms.Label
    Friend WithEvents EqualsButton As System.Windows.Forms.Button

End Class
End Namespace
