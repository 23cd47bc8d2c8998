Namespace WindowsApplication1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Simbad_View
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Simbad_View))
        Me.SIMBAD_Browser = New System.Windows.Forms.WebBrowser()
        Me.RealPosition1 = New RestoreState.RealPosition(Me.components)
        Me.SuspendLayout()
        '
        'SIMBAD_Browser
        '
        Me.SIMBAD_Browser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SIMBAD_Browser.Location = New System.Drawing.Point(0, 0)
        Me.SIMBAD_Browser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.SIMBAD_Browser.Name = "SIMBAD_Browser"
        Me.RealPosition1.SetRestoreLocation(Me.SIMBAD_Browser, True)
        Me.SIMBAD_Browser.Size = New System.Drawing.Size(292, 266)
        Me.SIMBAD_Browser.TabIndex = 0
        '
        'RealPosition1
        '
        Me.RealPosition1.Parent = Me
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.GhostWhite
        Me.ClientSize = New System.Drawing.Size(292, 266)
        Me.Controls.Add(Me.SIMBAD_Browser)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(200, 200)
        Me.Name = "Form2"
        Me.RealPosition1.SetRestoreLocation(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "SIMBAD"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SIMBAD_Browser As System.Windows.Forms.WebBrowser
    Friend WithEvents RealPosition1 As RestoreState.RealPosition
End Class
End Namespace
