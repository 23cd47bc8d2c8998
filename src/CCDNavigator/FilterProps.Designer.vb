Namespace CCDNavigator
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FilterProps
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FilterProps))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.PickColor = New System.Windows.Forms.Button
        Me.GuiFltrName = New System.Windows.Forms.TextBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GuiFltrFntRefExp = New System.Windows.Forms.NumericUpDown
        Me.GuiFltrBrtRefExp = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.GuiFltrSlot = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.RefExpLbl3 = New System.Windows.Forms.Label
        Me.RefExpLbl4 = New System.Windows.Forms.Label
        Me.RefExpLbl1 = New System.Windows.Forms.Label
        Me.RefExpLbl2 = New System.Windows.Forms.Label
        Me.GuiPriorityGrp = New System.Windows.Forms.Panel
        Me.GuiFltrType = New System.Windows.Forms.ComboBox
        Me.GuiGuiderGrp = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.GuiSlotGrp = New System.Windows.Forms.Panel
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.GuiFltrFntRefExp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GuiFltrBrtRefExp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GuiFltrSlot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GuiPriorityGrp.SuspendLayout()
        Me.GuiGuiderGrp.SuspendLayout()
        Me.GuiSlotGrp.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(157, 89)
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
        Me.OK_Button.TabIndex = 6
        Me.OK_Button.Text = "OK"
        Me.ToolTip1.SetToolTip(Me.OK_Button, "Click to accept the displayed name, color and other properties for this filter")
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 7
        Me.Cancel_Button.Text = "Cancel"
        Me.ToolTip1.SetToolTip(Me.Cancel_Button, "Click to return to the camera window without changing the name, color or other pr" & _
                "operties of this filter")
        '
        'PickColor
        '
        Me.PickColor.Location = New System.Drawing.Point(151, 48)
        Me.PickColor.Name = "PickColor"
        Me.PickColor.Size = New System.Drawing.Size(43, 20)
        Me.PickColor.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.PickColor, "Click to select a different color for this filter")
        Me.PickColor.UseVisualStyleBackColor = True
        '
        'GuiFltrName
        '
        Me.GuiFltrName.Location = New System.Drawing.Point(53, 48)
        Me.GuiFltrName.Name = "GuiFltrName"
        Me.GuiFltrName.Size = New System.Drawing.Size(96, 20)
        Me.GuiFltrName.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.GuiFltrName, "Name of this filter, enter a new name if desired (names must match those used in " & _
                "your camera control program)")
        '
        'GuiFltrFntRefExp
        '
        Me.GuiFltrFntRefExp.DecimalPlaces = 2
        Me.GuiFltrFntRefExp.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.GuiFltrFntRefExp.Location = New System.Drawing.Point(80, 45)
        Me.GuiFltrFntRefExp.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.GuiFltrFntRefExp.Name = "GuiFltrFntRefExp"
        Me.GuiFltrFntRefExp.Size = New System.Drawing.Size(68, 20)
        Me.GuiFltrFntRefExp.TabIndex = 5
        Me.GuiFltrFntRefExp.Tag = "0"
        Me.GuiFltrFntRefExp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.GuiFltrFntRefExp, "This sets the faint reference guide star exposure when guiding through this filter")
        Me.GuiFltrFntRefExp.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'GuiFltrBrtRefExp
        '
        Me.GuiFltrBrtRefExp.DecimalPlaces = 2
        Me.GuiFltrBrtRefExp.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.GuiFltrBrtRefExp.Location = New System.Drawing.Point(5, 45)
        Me.GuiFltrBrtRefExp.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.GuiFltrBrtRefExp.Name = "GuiFltrBrtRefExp"
        Me.GuiFltrBrtRefExp.Size = New System.Drawing.Size(68, 20)
        Me.GuiFltrBrtRefExp.TabIndex = 4
        Me.GuiFltrBrtRefExp.Tag = "0"
        Me.GuiFltrBrtRefExp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.GuiFltrBrtRefExp, "This sets the bright reference guide star exposure when guiding through this filte" & _
                "r")
        Me.GuiFltrBrtRefExp.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(84, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Name"
        Me.ToolTip1.SetToolTip(Me.Label1, "Name of this filter, enter a new name if desired (names must match those used in " & _
                "your camera control program)")
        '
        'GuiFltrSlot
        '
        Me.GuiFltrSlot.Location = New System.Drawing.Point(0, 22)
        Me.GuiFltrSlot.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.GuiFltrSlot.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.GuiFltrSlot.Name = "GuiFltrSlot"
        Me.GuiFltrSlot.Size = New System.Drawing.Size(47, 20)
        Me.GuiFltrSlot.TabIndex = 0
        Me.GuiFltrSlot.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.GuiFltrSlot, "This sets the elevation priority for this filter, highest priority is ""1"" and lowe" & _
                "st is ""10""")
        Me.GuiFltrSlot.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Type"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(53, 4)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(44, 13)
        Me.Label13.TabIndex = 87
        Me.Label13.Text = "Guider"
        '
        'RefExpLbl3
        '
        Me.RefExpLbl3.AutoSize = True
        Me.RefExpLbl3.Location = New System.Drawing.Point(85, 17)
        Me.RefExpLbl3.Name = "RefExpLbl3"
        Me.RefExpLbl3.Size = New System.Drawing.Size(50, 13)
        Me.RefExpLbl3.TabIndex = 85
        Me.RefExpLbl3.Text = "Faint Ref"
        '
        'RefExpLbl4
        '
        Me.RefExpLbl4.AutoSize = True
        Me.RefExpLbl4.Location = New System.Drawing.Point(81, 30)
        Me.RefExpLbl4.Name = "RefExpLbl4"
        Me.RefExpLbl4.Size = New System.Drawing.Size(65, 13)
        Me.RefExpLbl4.TabIndex = 84
        Me.RefExpLbl4.Text = "Exposure (s)"
        '
        'RefExpLbl1
        '
        Me.RefExpLbl1.AutoSize = True
        Me.RefExpLbl1.Location = New System.Drawing.Point(11, 17)
        Me.RefExpLbl1.Name = "RefExpLbl1"
        Me.RefExpLbl1.Size = New System.Drawing.Size(54, 13)
        Me.RefExpLbl1.TabIndex = 83
        Me.RefExpLbl1.Text = "Bright Ref"
        '
        'RefExpLbl2
        '
        Me.RefExpLbl2.AutoSize = True
        Me.RefExpLbl2.Location = New System.Drawing.Point(6, 30)
        Me.RefExpLbl2.Name = "RefExpLbl2"
        Me.RefExpLbl2.Size = New System.Drawing.Size(65, 13)
        Me.RefExpLbl2.TabIndex = 82
        Me.RefExpLbl2.Text = "Exposure (s)"
        '
        'GuiPriorityGrp
        '
        Me.GuiPriorityGrp.Controls.Add(Me.GuiFltrType)
        Me.GuiPriorityGrp.Controls.Add(Me.Label2)
        Me.GuiPriorityGrp.Location = New System.Drawing.Point(195, 4)
        Me.GuiPriorityGrp.Name = "GuiPriorityGrp"
        Me.GuiPriorityGrp.Size = New System.Drawing.Size(60, 76)
        Me.GuiPriorityGrp.TabIndex = 88
        '
        'GuiFltrType
        '
        Me.GuiFltrType.FormattingEnabled = True
        Me.GuiFltrType.Items.AddRange(New Object() {"C", "L", "B", "G", "R", "O", "S", "H", "V", "X"})
        Me.GuiFltrType.Location = New System.Drawing.Point(5, 44)
        Me.GuiFltrType.Name = "GuiFltrType"
        Me.GuiFltrType.Size = New System.Drawing.Size(52, 21)
        Me.GuiFltrType.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.GuiFltrType, "Choose the type of filter ")
        '
        'GuiGuiderGrp
        '
        Me.GuiGuiderGrp.Controls.Add(Me.Label13)
        Me.GuiGuiderGrp.Controls.Add(Me.GuiFltrFntRefExp)
        Me.GuiGuiderGrp.Controls.Add(Me.RefExpLbl3)
        Me.GuiGuiderGrp.Controls.Add(Me.RefExpLbl4)
        Me.GuiGuiderGrp.Controls.Add(Me.RefExpLbl1)
        Me.GuiGuiderGrp.Controls.Add(Me.RefExpLbl2)
        Me.GuiGuiderGrp.Controls.Add(Me.GuiFltrBrtRefExp)
        Me.GuiGuiderGrp.Location = New System.Drawing.Point(259, 4)
        Me.GuiGuiderGrp.Name = "GuiGuiderGrp"
        Me.GuiGuiderGrp.Size = New System.Drawing.Size(154, 76)
        Me.GuiGuiderGrp.TabIndex = 89
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(156, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 13)
        Me.Label4.TabIndex = 90
        Me.Label4.Text = "Color"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(25, 13)
        Me.Label5.TabIndex = 92
        Me.Label5.Text = "Slot"
        '
        'GuiSlotGrp
        '
        Me.GuiSlotGrp.Controls.Add(Me.Label5)
        Me.GuiSlotGrp.Controls.Add(Me.GuiFltrSlot)
        Me.GuiSlotGrp.Location = New System.Drawing.Point(4, 26)
        Me.GuiSlotGrp.Name = "GuiSlotGrp"
        Me.GuiSlotGrp.Size = New System.Drawing.Size(47, 53)
        Me.GuiSlotGrp.TabIndex = 93
        '
        'FilterProps
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(418, 130)
        Me.Controls.Add(Me.GuiSlotGrp)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.GuiGuiderGrp)
        Me.Controls.Add(Me.GuiPriorityGrp)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GuiFltrName)
        Me.Controls.Add(Me.PickColor)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(424, 162)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(424, 162)
        Me.Name = "FilterProps"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Filter Properties"
        Me.ToolTip1.SetToolTip(Me, "Change the name and color of a filter")
        Me.TopMost = True
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.GuiFltrFntRefExp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GuiFltrBrtRefExp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GuiFltrSlot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GuiPriorityGrp.ResumeLayout(False)
        Me.GuiPriorityGrp.PerformLayout()
        Me.GuiGuiderGrp.ResumeLayout(False)
        Me.GuiGuiderGrp.PerformLayout()
        Me.GuiSlotGrp.ResumeLayout(False)
        Me.GuiSlotGrp.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents PickColor As System.Windows.Forms.Button
    Friend WithEvents GuiFltrName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GuiFltrFntRefExp As System.Windows.Forms.NumericUpDown
    Friend WithEvents RefExpLbl3 As System.Windows.Forms.Label
    Friend WithEvents RefExpLbl4 As System.Windows.Forms.Label
    Friend WithEvents RefExpLbl1 As System.Windows.Forms.Label
    Friend WithEvents RefExpLbl2 As System.Windows.Forms.Label
    Friend WithEvents GuiFltrBrtRefExp As System.Windows.Forms.NumericUpDown
    Friend WithEvents GuiPriorityGrp As System.Windows.Forms.Panel
    Friend WithEvents GuiGuiderGrp As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GuiFltrSlot As System.Windows.Forms.NumericUpDown
    Friend WithEvents GuiSlotGrp As System.Windows.Forms.Panel
    Friend WithEvents GuiFltrType As System.Windows.Forms.ComboBox
End Class
End Namespace
