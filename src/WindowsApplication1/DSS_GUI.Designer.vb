Namespace WindowsApplication1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DSS_GUI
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DSS_GUI))
        Me.WB = New System.Windows.Forms.WebBrowser
        Me.RealPosition1 = New RestoreState.RealPosition(Me.components)
        Me.Add_Cache = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'WB
        '
        Me.WB.Location = New System.Drawing.Point(1, 0)
        Me.WB.MinimumSize = New System.Drawing.Size(10, 10)
        Me.WB.Name = "WB"
        Me.RealPosition1.SetRestoreLocation(Me.WB, True)
        Me.WB.ScrollBarsEnabled = False
        Me.WB.Size = New System.Drawing.Size(425, 431)
        Me.WB.TabIndex = 0
        Me.WB.TabStop = False
        Me.WB.Url = New System.Uri("http://0", System.UriKind.Absolute)
        '
        'RealPosition1
        '
        Me.RealPosition1.Parent = Nothing
        '
        'Add_Cache
        '
        Me.Add_Cache.Location = New System.Drawing.Point(156, 438)
        Me.Add_Cache.Name = "Add_Cache"
        Me.Add_Cache.Size = New System.Drawing.Size(111, 23)
        Me.Add_Cache.TabIndex = 1
        Me.Add_Cache.Text = "Add to DSS Cache"
        Me.Add_Cache.UseVisualStyleBackColor = True
        '
        'DSS_GUI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.GhostWhite
        Me.ClientSize = New System.Drawing.Size(422, 466)
        Me.Controls.Add(Me.Add_Cache)
        Me.Controls.Add(Me.WB)
        Me.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(100, 100)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(428, 498)
        Me.MinimumSize = New System.Drawing.Size(428, 498)
        Me.Name = "DSS_GUI"
        Me.RealPosition1.SetRestoreLocation(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "DSS Window"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents WB As System.Windows.Forms.WebBrowser
    Friend WithEvents RealPosition1 As RestoreState.RealPosition
    Friend WithEvents Add_Cache As System.Windows.Forms.Button

End Class
End Namespace
