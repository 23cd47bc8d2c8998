' Declares a form class whose Load handler is empty, running no code.
Namespace WindowsApplication1
Public Class PlateSolve

    Private Sub PlateSolve_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
End Namespace
