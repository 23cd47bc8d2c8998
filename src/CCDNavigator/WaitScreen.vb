Namespace CCDNavigator
''' <summary>
''' Progress window for long jobs. Callers read Abort between steps; Close disposes the window, so
''' the next use starts with Abort False.
''' </summary>
Public Class WaitScreen
    Public Abort As Boolean = False

    Private Sub AbortButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbortButton.Click
        Abort = True
    End Sub

End Class
End Namespace
