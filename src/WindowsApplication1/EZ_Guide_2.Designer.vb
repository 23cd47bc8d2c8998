Namespace WindowsApplication1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EZ_Guide_2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EZ_Guide_2))
        Me.Slew_Button = New System.Windows.Forms.Button()
        Me.RealPosition1 = New RestoreState.RealPosition(Me.components)
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GuideStar_ID = New System.Windows.Forms.Label()
        Me.GuideStar_Mag = New System.Windows.Forms.Label()
        Me.GuideInfoBox = New System.Windows.Forms.GroupBox()
        Me.Guidestar_Class = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.FOVI_Name = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Target_ID = New System.Windows.Forms.Label()
        Me.GuideInfoBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'Slew_Button
        '
        Me.Slew_Button.BackColor = System.Drawing.SystemColors.Control
        Me.Slew_Button.Location = New System.Drawing.Point(12, 43)
        Me.Slew_Button.Name = "Slew_Button"
        Me.Slew_Button.Size = New System.Drawing.Size(65, 21)
        Me.Slew_Button.TabIndex = 1
        Me.Slew_Button.Text = "Slew"
        Me.Slew_Button.UseVisualStyleBackColor = False
        '
        'RealPosition1
        '
        Me.RealPosition1.Parent = Nothing
        '
        'Cancel_Button
        '
        Me.Cancel_Button.BackColor = System.Drawing.SystemColors.Control
        Me.Cancel_Button.Location = New System.Drawing.Point(126, 43)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(65, 21)
        Me.Cancel_Button.TabIndex = 2
        Me.Cancel_Button.Text = "No Slew"
        Me.Cancel_Button.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(36, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Guidestar:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(31, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Magnitude:"
        '
        'GuideStar_ID
        '
        Me.GuideStar_ID.AutoSize = True
        Me.GuideStar_ID.Location = New System.Drawing.Point(91, 19)
        Me.GuideStar_ID.Name = "GuideStar_ID"
        Me.GuideStar_ID.Size = New System.Drawing.Size(29, 13)
        Me.GuideStar_ID.TabIndex = 9
        Me.GuideStar_ID.Text = "SAO"
        '
        'GuideStar_Mag
        '
        Me.GuideStar_Mag.AutoSize = True
        Me.GuideStar_Mag.Location = New System.Drawing.Point(91, 35)
        Me.GuideStar_Mag.Name = "GuideStar_Mag"
        Me.GuideStar_Mag.Size = New System.Drawing.Size(13, 13)
        Me.GuideStar_Mag.TabIndex = 10
        Me.GuideStar_Mag.Text = "0"
        '
        'GuideInfoBox
        '
        Me.GuideInfoBox.Controls.Add(Me.Guidestar_Class)
        Me.GuideInfoBox.Controls.Add(Me.Label3)
        Me.GuideInfoBox.Controls.Add(Me.GuideStar_Mag)
        Me.GuideInfoBox.Controls.Add(Me.GuideStar_ID)
        Me.GuideInfoBox.Controls.Add(Me.Label2)
        Me.GuideInfoBox.Controls.Add(Me.Label1)
        Me.GuideInfoBox.Location = New System.Drawing.Point(12, 70)
        Me.GuideInfoBox.Name = "GuideInfoBox"
        Me.GuideInfoBox.Size = New System.Drawing.Size(179, 73)
        Me.GuideInfoBox.TabIndex = 14
        Me.GuideInfoBox.TabStop = False
        Me.GuideInfoBox.Text = "Guidestar Info"
        '
        'Guidestar_Class
        '
        Me.Guidestar_Class.AutoSize = True
        Me.Guidestar_Class.Location = New System.Drawing.Point(91, 52)
        Me.Guidestar_Class.Name = "Guidestar_Class"
        Me.Guidestar_Class.Size = New System.Drawing.Size(59, 13)
        Me.Guidestar_Class.TabIndex = 12
        Me.Guidestar_Class.Text = "OBAFGKM"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Spectral Class:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(30, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Slew"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FOVI_Name
        '
        Me.FOVI_Name.AutoSize = True
        Me.FOVI_Name.Location = New System.Drawing.Point(48, 9)
        Me.FOVI_Name.Name = "FOVI_Name"
        Me.FOVI_Name.Size = New System.Drawing.Size(31, 13)
        Me.FOVI_Name.TabIndex = 16
        Me.FOVI_Name.Text = "FOVI"
        Me.FOVI_Name.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(26, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(16, 13)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "to"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Target_ID
        '
        Me.Target_ID.AutoSize = True
        Me.Target_ID.Location = New System.Drawing.Point(48, 23)
        Me.Target_ID.Name = "Target_ID"
        Me.Target_ID.Size = New System.Drawing.Size(38, 13)
        Me.Target_ID.TabIndex = 18
        Me.Target_ID.Text = "Target"
        Me.Target_ID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'EZ_Guide_2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.GhostWhite
        Me.ClientSize = New System.Drawing.Size(204, 153)
        Me.Controls.Add(Me.Target_ID)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.FOVI_Name)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.GuideInfoBox)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.Slew_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(100, 100)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EZ_Guide_2"
        Me.RealPosition1.SetRestoreLocation(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "EZ-Guide"
        Me.TopMost = True
        Me.GuideInfoBox.ResumeLayout(False)
        Me.GuideInfoBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RealPosition1 As RestoreState.RealPosition
    Friend WithEvents Slew_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GuideStar_ID As System.Windows.Forms.Label
    Friend WithEvents GuideStar_Mag As System.Windows.Forms.Label
    Friend WithEvents GuideInfoBox As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents FOVI_Name As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Target_ID As System.Windows.Forms.Label
    Friend WithEvents Guidestar_Class As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
End Namespace
