Namespace CCDNavigator
''' <summary>
''' Start-up and About window: the version and the registration text. A click closes it.
''' </summary>
Public Class Splash

    Private Sub Splash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GUI_VERSION.Text = "Version " & Main.ApVersion
        Registration.Text = Main.Registration
    End Sub

    Private Sub Splash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Click, Label1.Click, GUI_VERSION.Click, Registration.Click
        Me.Close()
    End Sub

End Class
End Namespace
