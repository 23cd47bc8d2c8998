Namespace WindowsApplication1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Horizon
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Horizon))
        Me.Azimuth = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Elevation = New System.Windows.Forms.NumericUpDown
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Import = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Use_Scope = New System.Windows.Forms.TextBox
        Me.Start_Scope = New System.Windows.Forms.Button
        Me.Stop_Scope = New System.Windows.Forms.Button
        Me.Clear_Horizon = New System.Windows.Forms.Button
        Me.RealPosition1 = New RestoreState.RealPosition(Me.components)
        Me.FxChart = New SoftwareFX.ChartFX.Lite.Chart
        Me.Ok_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Export = New System.Windows.Forms.Button
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        CType(Me.Azimuth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Elevation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Azimuth
        '
        Me.Azimuth.Location = New System.Drawing.Point(28, 36)
        Me.Azimuth.Maximum = New Decimal(New Integer() {359, 0, 0, 0})
        Me.Azimuth.Name = "Azimuth"
        Me.Azimuth.Size = New System.Drawing.Size(56, 20)
        Me.Azimuth.TabIndex = 2
        Me.Azimuth.TabStop = False
        Me.Azimuth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(36, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Azimuth"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(95, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Elevation"
        '
        'Elevation
        '
        Me.Elevation.Location = New System.Drawing.Point(90, 36)
        Me.Elevation.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.Elevation.Name = "Elevation"
        Me.Elevation.Size = New System.Drawing.Size(56, 20)
        Me.Elevation.TabIndex = 4
        Me.Elevation.TabStop = False
        Me.Elevation.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Elevation.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Left
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Export)
        Me.GroupBox1.Controls.Add(Me.Import)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.Clear_Horizon)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Elevation)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Azimuth)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(493, 63)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Editor"
        '
        'Import
        '
        Me.Import.Location = New System.Drawing.Point(406, 11)
        Me.Import.Name = "Import"
        Me.Import.Size = New System.Drawing.Size(75, 23)
        Me.Import.TabIndex = 18
        Me.Import.Text = "Import"
        Me.Import.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.Use_Scope)
        Me.Panel1.Controls.Add(Me.Start_Scope)
        Me.Panel1.Controls.Add(Me.Stop_Scope)
        Me.Panel1.Location = New System.Drawing.Point(234, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(166, 47)
        Me.Panel1.TabIndex = 17
        '
        'Use_Scope
        '
        Me.Use_Scope.BackColor = System.Drawing.SystemColors.Control
        Me.Use_Scope.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Use_Scope.Location = New System.Drawing.Point(5, 5)
        Me.Use_Scope.Name = "Use_Scope"
        Me.Use_Scope.ReadOnly = True
        Me.Use_Scope.Size = New System.Drawing.Size(156, 13)
        Me.Use_Scope.TabIndex = 10
        Me.Use_Scope.TabStop = False
        Me.Use_Scope.Text = "Use Telescope"
        Me.Use_Scope.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Use_Scope.WordWrap = False
        '
        'Start_Scope
        '
        Me.Start_Scope.Location = New System.Drawing.Point(5, 21)
        Me.Start_Scope.Name = "Start_Scope"
        Me.Start_Scope.Size = New System.Drawing.Size(75, 23)
        Me.Start_Scope.TabIndex = 7
        Me.Start_Scope.Text = "Start"
        Me.Start_Scope.UseVisualStyleBackColor = True
        '
        'Stop_Scope
        '
        Me.Stop_Scope.Location = New System.Drawing.Point(86, 21)
        Me.Stop_Scope.Name = "Stop_Scope"
        Me.Stop_Scope.Size = New System.Drawing.Size(75, 23)
        Me.Stop_Scope.TabIndex = 8
        Me.Stop_Scope.Text = "Stop"
        Me.Stop_Scope.UseVisualStyleBackColor = True
        '
        'Clear_Horizon
        '
        Me.Clear_Horizon.Location = New System.Drawing.Point(152, 33)
        Me.Clear_Horizon.Name = "Clear_Horizon"
        Me.Clear_Horizon.Size = New System.Drawing.Size(75, 23)
        Me.Clear_Horizon.TabIndex = 6
        Me.Clear_Horizon.Text = "Clear"
        Me.Clear_Horizon.UseVisualStyleBackColor = True
        '
        'RealPosition1
        '
        Me.RealPosition1.Parent = Me
        '
        'FxChart
        '
        Me.FxChart.AxisY.Gridlines = True
        Me.FxChart.BottomGap = 40
        Me.FxChart.Gallery = SoftwareFX.ChartFX.Lite.Gallery.Area
        Me.FxChart.Location = New System.Drawing.Point(12, 72)
        Me.FxChart.Name = "FxChart"
        Me.FxChart.NSeries = 1
        Me.FxChart.NValues = 360
        Me.FxChart.Size = New System.Drawing.Size(827, 257)
        Me.FxChart.TabIndex = 12
        Me.FxChart.TabStop = False
        '
        'Ok_Button
        '
        Me.Ok_Button.Location = New System.Drawing.Point(683, 28)
        Me.Ok_Button.Name = "Ok_Button"
        Me.Ok_Button.Size = New System.Drawing.Size(75, 23)
        Me.Ok_Button.TabIndex = 13
        Me.Ok_Button.Text = "OK"
        Me.Ok_Button.UseVisualStyleBackColor = True
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Location = New System.Drawing.Point(764, 28)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.TabIndex = 15
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Location = New System.Drawing.Point(49, 312)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 13)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "North"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Location = New System.Drawing.Point(236, 312)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(28, 13)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "East"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Location = New System.Drawing.Point(608, 312)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 13)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "West"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Location = New System.Drawing.Point(419, 312)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 13)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "South"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Location = New System.Drawing.Point(793, 312)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(33, 13)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "North"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Export
        '
        Me.Export.Location = New System.Drawing.Point(406, 36)
        Me.Export.Name = "Export"
        Me.Export.Size = New System.Drawing.Size(75, 23)
        Me.Export.TabIndex = 19
        Me.Export.Text = "Export"
        Me.Export.UseVisualStyleBackColor = True
        '
        'Horizon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.GhostWhite
        Me.ClientSize = New System.Drawing.Size(851, 335)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.Ok_Button)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.FxChart)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(857, 367)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(857, 367)
        Me.Name = "Horizon"
        Me.RealPosition1.SetRestoreLocation(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Horizon"
        CType(Me.Azimuth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Elevation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Azimuth As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Elevation As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Clear_Horizon As System.Windows.Forms.Button
    Friend WithEvents Start_Scope As System.Windows.Forms.Button
    Friend WithEvents Stop_Scope As System.Windows.Forms.Button
    Friend WithEvents Use_Scope As System.Windows.Forms.TextBox
    Friend WithEvents RealPosition1 As RestoreState.RealPosition
    Friend WithEvents FxChart As SoftwareFX.ChartFX.Lite.Chart
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Ok_Button As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Import As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Export As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog

End Class
End Namespace
