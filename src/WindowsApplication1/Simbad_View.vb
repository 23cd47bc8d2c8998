' Looks up a target in SIMBAD in an embedded browser. TARGET_NAME must be set before the form
' loads, because Load builds the query from it, and a null name makes the escaping call throw.
Namespace WindowsApplication1
Public Class Simbad_View

    Public TARGET_NAME As String
    Private Sub Form4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim urlString As String
        ' Escaping keeps spaces or ampersands in the name inside the Ident parameter, e.g. "M 31"
        ' is sent as "M%2031".
        urlString = "http://simbad.u-strasbg.fr/simbad/sim-id?Ident=" + Uri.EscapeDataString(TARGET_NAME) + "&NbIdent=1&Radius=10&Radius.unit=arcmin"
        Me.Text = "SIMBAD for " + TARGET_NAME
        Me.Cursor = Cursors.WaitCursor
        Me.SIMBAD_Browser.Navigate(urlString)

    End Sub

    Private Sub SIMBAD_Browser_DocumentCompleted(ByVal sender As System.Object, ByVal e As WebBrowserDocumentCompletedEventArgs) Handles SIMBAD_Browser.DocumentCompleted
        Me.Cursor = Cursors.Default
    End Sub
End Class
End Namespace
