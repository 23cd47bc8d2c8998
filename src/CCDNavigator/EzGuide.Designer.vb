Namespace CCDNavigator
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EzGuide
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
        Me.Message = New System.Windows.Forms.Label()
        Me.DoneButton = New System.Windows.Forms.Button()
        Me.ContinueButton = New System.Windows.Forms.Button()
        Me.NextButton = New System.Windows.Forms.Button()
        Me.RestartButton = New System.Windows.Forms.Button()
        Me.RestartButton2 = New System.Windows.Forms.Button()
        Me.PreviewButton = New System.Windows.Forms.Button()
        Me.RefreshButton = New System.Windows.Forms.Button()
        Me.MyCancelButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Message
        '
        Me.Message.AutoSize = True
        Me.Message.Location = New System.Drawing.Point(12, 9)
        Me.Message.Name = "Message"
        Me.Message.Size = New System.Drawing.Size(99, 13)
        Me.Message.TabIndex = 0
        Me.Message.Text = "Position as desired"
        '
        'DoneButton
        '
        Me.DoneButton.Location = New System.Drawing.Point(12, 32)
        Me.DoneButton.Name = "DoneButton"
        Me.DoneButton.Size = New System.Drawing.Size(67, 23)
        Me.DoneButton.TabIndex = 1
        Me.DoneButton.Text = "Done"
        '
        'ContinueButton
        '
        Me.ContinueButton.Location = New System.Drawing.Point(12, 32)
        Me.ContinueButton.Name = "ContinueButton"
        Me.ContinueButton.Size = New System.Drawing.Size(67, 23)
        Me.ContinueButton.TabIndex = 2
        Me.ContinueButton.Text = "Continue"
        '
        'NextButton
        '
        Me.NextButton.Location = New System.Drawing.Point(85, 32)
        Me.NextButton.Name = "NextButton"
        Me.NextButton.Size = New System.Drawing.Size(67, 23)
        Me.NextButton.TabIndex = 3
        Me.NextButton.Text = "Next"
        '
        'RestartButton
        '
        Me.RestartButton.Location = New System.Drawing.Point(158, 32)
        Me.RestartButton.Name = "RestartButton"
        Me.RestartButton.Size = New System.Drawing.Size(67, 23)
        Me.RestartButton.TabIndex = 4
        Me.RestartButton.Text = "Restart"
        '
        'RestartButton2
        '
        Me.RestartButton2.Location = New System.Drawing.Point(158, 32)
        Me.RestartButton2.Name = "RestartButton2"
        Me.RestartButton2.Size = New System.Drawing.Size(67, 23)
        Me.RestartButton2.TabIndex = 5
        Me.RestartButton2.Text = "Restart"
        '
        'PreviewButton
        '
        Me.PreviewButton.Location = New System.Drawing.Point(231, 32)
        Me.PreviewButton.Name = "PreviewButton"
        Me.PreviewButton.Size = New System.Drawing.Size(67, 23)
        Me.PreviewButton.TabIndex = 6
        Me.PreviewButton.Text = "Preview"
        '
        'RefreshButton
        '
        Me.RefreshButton.Location = New System.Drawing.Point(304, 32)
        Me.RefreshButton.Name = "RefreshButton"
        Me.RefreshButton.Size = New System.Drawing.Size(67, 23)
        Me.RefreshButton.TabIndex = 7
        Me.RefreshButton.Text = "Refresh"
        '
        'MyCancelButton
        '
        Me.MyCancelButton.Location = New System.Drawing.Point(377, 32)
        Me.MyCancelButton.Name = "MyCancelButton"
        Me.MyCancelButton.Size = New System.Drawing.Size(67, 23)
        Me.MyCancelButton.TabIndex = 8
        Me.MyCancelButton.Text = "Cancel"
        '
        'EzGuide
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(456, 67)
        Me.Controls.Add(Me.MyCancelButton)
        Me.Controls.Add(Me.RefreshButton)
        Me.Controls.Add(Me.PreviewButton)
        Me.Controls.Add(Me.RestartButton2)
        Me.Controls.Add(Me.RestartButton)
        Me.Controls.Add(Me.NextButton)
        Me.Controls.Add(Me.ContinueButton)
        Me.Controls.Add(Me.DoneButton)
        Me.Controls.Add(Me.Message)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EzGuide"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "EzGuide"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Message As System.Windows.Forms.Label
    Friend WithEvents DoneButton As System.Windows.Forms.Button
    Friend WithEvents ContinueButton As System.Windows.Forms.Button
    Friend WithEvents NextButton As System.Windows.Forms.Button
    Friend WithEvents RestartButton As System.Windows.Forms.Button
    Friend WithEvents RestartButton2 As System.Windows.Forms.Button
    Friend WithEvents PreviewButton As System.Windows.Forms.Button
    Friend WithEvents RefreshButton As System.Windows.Forms.Button
    Friend WithEvents MyCancelButton As System.Windows.Forms.Button

End Class
End Namespace
