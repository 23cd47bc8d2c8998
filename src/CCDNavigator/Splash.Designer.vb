Namespace CCDNavigator
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Splash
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GUI_VERSION = New System.Windows.Forms.Label()
        Me.Registration = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(296, 36)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "CCDNavigator"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GUI_VERSION
        '
        Me.GUI_VERSION.Location = New System.Drawing.Point(12, 66)
        Me.GUI_VERSION.Name = "GUI_VERSION"
        Me.GUI_VERSION.Size = New System.Drawing.Size(296, 20)
        Me.GUI_VERSION.TabIndex = 1
        Me.GUI_VERSION.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Registration
        '
        Me.Registration.Location = New System.Drawing.Point(12, 92)
        Me.Registration.Name = "Registration"
        Me.Registration.Size = New System.Drawing.Size(296, 20)
        Me.Registration.TabIndex = 2
        Me.Registration.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Splash
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.GhostWhite
        Me.ClientSize = New System.Drawing.Size(320, 130)
        Me.Controls.Add(Me.Registration)
        Me.Controls.Add(Me.GUI_VERSION)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.ControlBox = False
        Me.Name = "Splash"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GUI_VERSION As System.Windows.Forms.Label
    Friend WithEvents Registration As System.Windows.Forms.Label
End Class
End Namespace
