Namespace WindowsApplication1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FOV_Calc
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FOV_Calc))
        Me.GUI_FOV_X = New System.Windows.Forms.TextBox
        Me.Pixel_Size = New System.Windows.Forms.NumericUpDown
        Me.NPixels_X = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.NPixels_Y = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Focal_Length = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.GUI_FOV_Y = New System.Windows.Forms.TextBox
        Me.OK_Button = New System.Windows.Forms.Button
        Me.RealPosition1 = New RestoreState.RealPosition(Me.components)
        CType(Me.Pixel_Size, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NPixels_X, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NPixels_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Focal_Length, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GUI_FOV_X
        '
        Me.GUI_FOV_X.Location = New System.Drawing.Point(104, 99)
        Me.GUI_FOV_X.Name = "GUI_FOV_X"
        Me.GUI_FOV_X.Size = New System.Drawing.Size(52, 20)
        Me.GUI_FOV_X.TabIndex = 1
        Me.GUI_FOV_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Pixel_Size
        '
        Me.Pixel_Size.DecimalPlaces = 1
        Me.Pixel_Size.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.Pixel_Size.Location = New System.Drawing.Point(104, 32)
        Me.Pixel_Size.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Pixel_Size.Name = "Pixel_Size"
        Me.Pixel_Size.Size = New System.Drawing.Size(67, 20)
        Me.Pixel_Size.TabIndex = 2
        Me.Pixel_Size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Pixel_Size.Value = New Decimal(New Integer() {9, 0, 0, 0})
        '
        'NPixels_X
        '
        Me.NPixels_X.Location = New System.Drawing.Point(104, 73)
        Me.NPixels_X.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NPixels_X.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NPixels_X.Name = "NPixels_X"
        Me.NPixels_X.Size = New System.Drawing.Size(67, 20)
        Me.NPixels_X.TabIndex = 3
        Me.NPixels_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NPixels_X.Value = New Decimal(New Integer() {4008, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Pixel Size (microns)"
        '
        'NPixels_Y
        '
        Me.NPixels_Y.Location = New System.Drawing.Point(177, 73)
        Me.NPixels_Y.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NPixels_Y.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NPixels_Y.Name = "NPixels_Y"
        Me.NPixels_Y.Size = New System.Drawing.Size(67, 20)
        Me.NPixels_Y.TabIndex = 5
        Me.NPixels_Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NPixels_Y.Value = New Decimal(New Integer() {2672, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Number of Pixels"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(123, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(15, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "X"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(196, 57)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(15, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Y"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(94, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Focal Length (mm)"
        '
        'Focal_Length
        '
        Me.Focal_Length.Location = New System.Drawing.Point(104, 6)
        Me.Focal_Length.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.Focal_Length.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Focal_Length.Name = "Focal_Length"
        Me.Focal_Length.Size = New System.Drawing.Size(67, 20)
        Me.Focal_Length.TabIndex = 11
        Me.Focal_Length.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Focal_Length.Value = New Decimal(New Integer() {28819, 0, 0, 65536})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(11, 102)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(91, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "FOV Size (arcmin)"
        '
        'GUI_FOV_Y
        '
        Me.GUI_FOV_Y.Location = New System.Drawing.Point(177, 99)
        Me.GUI_FOV_Y.Name = "GUI_FOV_Y"
        Me.GUI_FOV_Y.Size = New System.Drawing.Size(52, 20)
        Me.GUI_FOV_Y.TabIndex = 13
        Me.GUI_FOV_Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.BackColor = System.Drawing.SystemColors.Control
        Me.OK_Button.Location = New System.Drawing.Point(94, 136)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(64, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        Me.OK_Button.UseVisualStyleBackColor = False
        '
        'RealPosition1
        '
        Me.RealPosition1.Parent = Me
        '
        'FOV_Calc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.GhostWhite
        Me.ClientSize = New System.Drawing.Size(253, 171)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.GUI_FOV_Y)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Focal_Length)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.NPixels_Y)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.NPixels_X)
        Me.Controls.Add(Me.Pixel_Size)
        Me.Controls.Add(Me.GUI_FOV_X)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(259, 203)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(259, 203)
        Me.Name = "Dialog16"
        Me.RealPosition1.SetRestoreLocation(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "FOV Calculator"
        CType(Me.Pixel_Size, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NPixels_X, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NPixels_Y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Focal_Length, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GUI_FOV_X As System.Windows.Forms.TextBox
    Friend WithEvents Pixel_Size As System.Windows.Forms.NumericUpDown
    Friend WithEvents NPixels_X As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NPixels_Y As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Focal_Length As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GUI_FOV_Y As System.Windows.Forms.TextBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents RealPosition1 As RestoreState.RealPosition

End Class
End Namespace
