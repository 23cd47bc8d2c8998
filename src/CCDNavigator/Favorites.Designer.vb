Namespace CCDNavigator
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Favorites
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Favorites))
        Me.Message = New System.Windows.Forms.TextBox()
        Me.RealPosition1 = New RestoreState.RealPosition(Me.components)
        Me.SuspendLayout()
        '
        'Message
        '
        Me.Message.AcceptsReturn = True
        Me.Message.Location = New System.Drawing.Point(12, 12)
        Me.Message.MaximumSize = New System.Drawing.Size(152, 260)
        Me.Message.MinimumSize = New System.Drawing.Size(152, 260)
        Me.Message.Multiline = True
        Me.Message.Name = "Message"
        Me.RealPosition1.SetRestoreLocation(Me.Message, True)
        Me.Message.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Message.Size = New System.Drawing.Size(152, 260)
        Me.Message.TabIndex = 2
        Me.Message.TabStop = False
        Me.Message.WordWrap = False
        '
        'RealPosition1
        '
        Me.RealPosition1.Parent = Me
        '
        'Dialog12
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.GhostWhite
        Me.ClientSize = New System.Drawing.Size(176, 284)
        Me.Controls.Add(Me.Message)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(100, 100)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(182, 316)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(182, 316)
        Me.Name = "Dialog12"
        Me.RealPosition1.SetRestoreLocation(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "MyTargets"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Message As System.Windows.Forms.TextBox
    Friend WithEvents RealPosition1 As RestoreState.RealPosition

End Class
End Namespace
