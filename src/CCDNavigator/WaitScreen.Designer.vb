Namespace CCDNavigator
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WaitScreen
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
        Me.PercentDone = New System.Windows.Forms.ProgressBar()
        Me.AbortButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'PercentDone
        '
        Me.PercentDone.Location = New System.Drawing.Point(12, 12)
        Me.PercentDone.Name = "PercentDone"
        Me.PercentDone.Size = New System.Drawing.Size(260, 23)
        Me.PercentDone.TabIndex = 0
        '
        'AbortButton
        '
        Me.AbortButton.BackColor = System.Drawing.SystemColors.Control
        Me.AbortButton.Location = New System.Drawing.Point(105, 44)
        Me.AbortButton.Name = "AbortButton"
        Me.AbortButton.Size = New System.Drawing.Size(75, 23)
        Me.AbortButton.TabIndex = 1
        Me.AbortButton.Text = "Abort"
        Me.AbortButton.UseVisualStyleBackColor = False
        '
        'WaitScreen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.GhostWhite
        Me.ClientSize = New System.Drawing.Size(284, 79)
        Me.ControlBox = False
        Me.Controls.Add(Me.AbortButton)
        Me.Controls.Add(Me.PercentDone)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximumSize = New System.Drawing.Size(290, 111)
        Me.MinimumSize = New System.Drawing.Size(290, 111)
        Me.Name = "WaitScreen"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Working..."
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PercentDone As System.Windows.Forms.ProgressBar
    Friend WithEvents AbortButton As System.Windows.Forms.Button
End Class
End Namespace
