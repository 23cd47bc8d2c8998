Namespace CCDNavigator
Public Class CameraCalib

    ''' <summary>
    ''' Shows the message with its top-left corner at X, Y and waits; OK means continue, Cancel stops
    ''' the calibration.
    ''' </summary>
    Public Function Launch(ByVal Title As String, ByVal Msg As String, ByVal X As Integer, ByVal Y As Integer) As DialogResult
        Me.Text = Title
        GUI_MSG.Text = Msg
        Me.Location = New Point(X, Y)
        Return Me.ShowDialog()
    End Function

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
End Namespace
