Namespace CCDNavigator
Public Class SIMBAD

    Public Sub Init(ByVal TARGET_NAME As String)
        Dim url As String ' become url of SIMBAD
        Dim TargetN                 'targetname uppercase
        Dim sYearPos, sMonthPos ' positions of - and + in full ephemeris name eg SN 2010fp

        ' Places the window to the right of Main, shifted 28 pixels right and down for each
        ' Main.NextPane.
        Me.DesktopBounds = New Rectangle(Main.Location.X + Main.Size.Width + 28 * Main.NextPane, _
            Main.Location.Y + 28 * Main.NextPane, Me.Size.Width, Me.Size.Height)

        ' Deal first with + sign e.g. Name has a + not followed by 2 signs
        TargetN = TARGET_NAME.ToUpper

        ' deal with a + character (outside of a coordinate)
        If TargetN.IndexOf("PK") >= 0 Then
            sMonthPos = TargetN.IndexOf("+")
            sYearPos = TargetN.indexof("-")
            ' Example: "PK164+31.1" becomes "PK+164%2B31.1". The first plus reads as a space in
            ' the query, and %2B keeps the catalogue plus sign literal.
            If sMonthPos > 2 Then TargetN = "PK+" & Mid(TargetN, 3, sMonthPos - 2) & "%2B" & Mid(TargetN, sMonthPos + 2)
            If sYearPos > 2 Then TargetN = "PK+" & Mid(TargetN, 3, sYearPos - 2) & "-" & Mid(TargetN, sYearPos + 2)
        Else
            TargetN = Uri.EscapeDataString(TargetN)
        End If

        ' Now go to SIMBAD website 
        url = "http://simbad.u-strasbg.fr/simbad/sim-id?Ident=" + TargetN

        ' Y2013 Title Bar report object name being sought from SIMBAD
        Me.Text = "SIMBAD for " & TARGET_NAME
        Me.Cursor = Cursors.WaitCursor
        Me.SIMBAD_Browser.Navigate(url)
        Me.Show()
    End Sub

    Private Sub SIMBAD_Browser_DocumentCompleted(ByVal sender As System.Object, ByVal e As WebBrowserDocumentCompletedEventArgs) Handles SIMBAD_Browser.DocumentCompleted
        Me.Cursor = Cursors.Default
    End Sub
End Class
End Namespace
