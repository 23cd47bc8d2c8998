Namespace CCDNavigator
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DSS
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DSS))
        Me.WB = New System.Windows.Forms.WebBrowser()
        Me.SuspendLayout()
        '
        'WB
        '
        Me.WB.Location = New System.Drawing.Point(0, 0)
        Me.WB.MinimumSize = New System.Drawing.Size(10, 10)
        Me.WB.Name = "WB"
        Me.WB.ScrollBarsEnabled = False
        Me.WB.Size = New System.Drawing.Size(426, 431)
        Me.WB.TabIndex = 1
        Me.WB.TabStop = False
        Me.WB.Url = New System.Uri("http://0", System.UriKind.Absolute)
        '
        'DSS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(424, 432)
        Me.Controls.Add(Me.WB)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(438, 444)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(430, 464)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(430, 464)
        Me.Name = "DSS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "DSS"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents WB As System.Windows.Forms.WebBrowser
End Class
End Namespace
