Namespace CCDNavigator
''' <summary>
''' A short note at a screen position that closes itself after a few seconds.
''' </summary>
Public Class PopUp

    ''' <summary>
    ''' Callers centre it by reading Size first, so the size stays fixed. A second Launch before the
    ''' first has closed replaces the text and starts the time again.
    ''' </summary>
    Public Sub Launch(ByVal Msg As String, ByVal X As Integer, ByVal Y As Integer)
        Message.Text = Msg
        Me.Location = New Point(X, Y)
        Me.Show()
        Me.Refresh()
        Timer1.Stop()
        Timer1.Start()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Stop()
        Me.Close()
    End Sub

End Class
End Namespace
