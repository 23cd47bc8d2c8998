Namespace WindowsApplication1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fltr_Choose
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Fltr_Choose))
        Me.Filter_0 = New System.Windows.Forms.Button()
        Me.Filter_1 = New System.Windows.Forms.Button()
        Me.Filter_2 = New System.Windows.Forms.Button()
        Me.Filter_3 = New System.Windows.Forms.Button()
        Me.Filter_4 = New System.Windows.Forms.Button()
        Me.Filter_5 = New System.Windows.Forms.Button()
        Me.Filter_6 = New System.Windows.Forms.Button()
        Me.Filter_7 = New System.Windows.Forms.Button()
        Me.Filter_8 = New System.Windows.Forms.Button()
        Me.Filter_9 = New System.Windows.Forms.Button()
        Me.RealPosition1 = New RestoreState.RealPosition(Me.components)
        Me.SuspendLayout()
        '
        'Filter_0
        '
        Me.Filter_0.BackColor = System.Drawing.Color.LightGray
        Me.Filter_0.Location = New System.Drawing.Point(31, 10)
        Me.Filter_0.Name = "Filter_0"
        Me.Filter_0.Size = New System.Drawing.Size(78, 21)
        Me.Filter_0.TabIndex = 11
        Me.Filter_0.Text = "L"
        Me.Filter_0.UseVisualStyleBackColor = False
        '
        'Filter_1
        '
        Me.Filter_1.BackColor = System.Drawing.Color.Red
        Me.Filter_1.Location = New System.Drawing.Point(31, 36)
        Me.Filter_1.Name = "Filter_1"
        Me.Filter_1.Size = New System.Drawing.Size(78, 21)
        Me.Filter_1.TabIndex = 12
        Me.Filter_1.Text = "R"
        Me.Filter_1.UseVisualStyleBackColor = False
        '
        'Filter_2
        '
        Me.Filter_2.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.Filter_2.Location = New System.Drawing.Point(31, 62)
        Me.Filter_2.Name = "Filter_2"
        Me.Filter_2.Size = New System.Drawing.Size(78, 21)
        Me.Filter_2.TabIndex = 13
        Me.Filter_2.Text = "G"
        Me.Filter_2.UseVisualStyleBackColor = False
        '
        'Filter_3
        '
        Me.Filter_3.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Filter_3.Location = New System.Drawing.Point(31, 88)
        Me.Filter_3.Name = "Filter_3"
        Me.Filter_3.Size = New System.Drawing.Size(78, 21)
        Me.Filter_3.TabIndex = 14
        Me.Filter_3.Text = "B"
        Me.Filter_3.UseVisualStyleBackColor = False
        '
        'Filter_4
        '
        Me.Filter_4.BackColor = System.Drawing.Color.IndianRed
        Me.Filter_4.Location = New System.Drawing.Point(31, 114)
        Me.Filter_4.Name = "Filter_4"
        Me.Filter_4.Size = New System.Drawing.Size(78, 21)
        Me.Filter_4.TabIndex = 15
        Me.Filter_4.Text = "H"
        Me.Filter_4.UseVisualStyleBackColor = False
        '
        'Filter_5
        '
        Me.Filter_5.BackColor = System.Drawing.Color.White
        Me.Filter_5.Location = New System.Drawing.Point(31, 141)
        Me.Filter_5.Name = "Filter_5"
        Me.Filter_5.Size = New System.Drawing.Size(78, 21)
        Me.Filter_5.TabIndex = 16
        Me.Filter_5.Text = "C"
        Me.Filter_5.UseVisualStyleBackColor = False
        '
        'Filter_6
        '
        Me.Filter_6.BackColor = System.Drawing.Color.Coral
        Me.Filter_6.Location = New System.Drawing.Point(31, 167)
        Me.Filter_6.Name = "Filter_6"
        Me.Filter_6.Size = New System.Drawing.Size(78, 21)
        Me.Filter_6.TabIndex = 17
        Me.Filter_6.Text = "S2"
        Me.Filter_6.UseVisualStyleBackColor = False
        '
        'Filter_7
        '
        Me.Filter_7.BackColor = System.Drawing.Color.Lime
        Me.Filter_7.Location = New System.Drawing.Point(31, 193)
        Me.Filter_7.Name = "Filter_7"
        Me.Filter_7.Size = New System.Drawing.Size(78, 21)
        Me.Filter_7.TabIndex = 18
        Me.Filter_7.Text = "O3"
        Me.Filter_7.UseVisualStyleBackColor = False
        '
        'Filter_8
        '
        Me.Filter_8.BackColor = System.Drawing.Color.Aqua
        Me.Filter_8.Location = New System.Drawing.Point(31, 219)
        Me.Filter_8.Name = "Filter_8"
        Me.Filter_8.Size = New System.Drawing.Size(78, 21)
        Me.Filter_8.TabIndex = 19
        Me.Filter_8.Text = "V"
        Me.Filter_8.UseVisualStyleBackColor = False
        '
        'Filter_9
        '
        Me.Filter_9.BackColor = System.Drawing.Color.MediumVioletRed
        Me.Filter_9.Location = New System.Drawing.Point(31, 245)
        Me.Filter_9.Name = "Filter_9"
        Me.Filter_9.Size = New System.Drawing.Size(78, 21)
        Me.Filter_9.TabIndex = 20
        Me.Filter_9.Text = "Hb"
        Me.Filter_9.UseVisualStyleBackColor = False
        '
        'RealPosition1
        '
        Me.RealPosition1.Parent = Me
        '
        'Fltr_Choose
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.GhostWhite
        Me.ClientSize = New System.Drawing.Size(140, 278)
        Me.Controls.Add(Me.Filter_9)
        Me.Controls.Add(Me.Filter_8)
        Me.Controls.Add(Me.Filter_7)
        Me.Controls.Add(Me.Filter_6)
        Me.Controls.Add(Me.Filter_5)
        Me.Controls.Add(Me.Filter_4)
        Me.Controls.Add(Me.Filter_3)
        Me.Controls.Add(Me.Filter_2)
        Me.Controls.Add(Me.Filter_1)
        Me.Controls.Add(Me.Filter_0)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(100, 100)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(146, 310)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(146, 310)
        Me.Name = "Fltr_Choose"
        Me.RealPosition1.SetRestoreLocation(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Choose a Filter"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Filter_0 As System.Windows.Forms.Button
    Friend WithEvents Filter_1 As System.Windows.Forms.Button
    Friend WithEvents Filter_2 As System.Windows.Forms.Button
    Friend WithEvents Filter_3 As System.Windows.Forms.Button
    Friend WithEvents Filter_4 As System.Windows.Forms.Button
    Friend WithEvents Filter_5 As System.Windows.Forms.Button
    Friend WithEvents Filter_6 As System.Windows.Forms.Button
    Friend WithEvents Filter_7 As System.Windows.Forms.Button
    Friend WithEvents Filter_8 As System.Windows.Forms.Button
    Friend WithEvents Filter_9 As System.Windows.Forms.Button
    Friend WithEvents RealPosition1 As RestoreState.RealPosition
End Class
End Namespace
