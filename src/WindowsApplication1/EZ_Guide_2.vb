' A dialog form that closes from either button, reporting OK from the slew button or Cancel from
' the cancel button to its caller.
Namespace WindowsApplication1
Public Class EZ_Guide_2

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Slew_Button.Click
        ' The result is set before closing so that a caller that opened the form with ShowDialog
        ' can read which button ended it.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


End Class

End Namespace
