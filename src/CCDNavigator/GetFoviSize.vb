' Dialog for editing the camera field of view: on load it is placed beside the Camera form and
' seeded with the current FOV, and only OK writes the edited values back.
Namespace CCDNavigator
Public Class GetFoviSize

    Private Sub GetFoviSize_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.DesktopBounds = New Rectangle(Camera.Location.X + Me.Size.Width / 2, Camera.Location.Y + Camera.Height / 2 - Me.Size.Height / 2, Me.Size.Width, Me.Size.Height)

        XFOVI.Value = Camera.FOV.X
        YFOVI.Value = Camera.FOV.Y

    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Cancel closes without touching Camera.FOV.
        Camera.FOV.X = XFOVI.Value
        Camera.FOV.Y = YFOVI.Value
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
End Namespace
