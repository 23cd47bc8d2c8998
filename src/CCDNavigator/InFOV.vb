' Shows a dialog that lists a supplied table sorted on its first column, placed beside the main
' form and titled with the camera's field of view.
Option Explicit On
Option Infer On

Namespace CCDNavigator
Public Class InFOV

    ' Add data to this dialog
    Sub Init(DTX As Object, DRO As Object)

        ' Shifts right and down by 28 pixels per NextPane unit and keeps the current size.
        DesktopBounds = New Rectangle(My.Forms.Main.Location.X + My.Forms.Main.Width + 28 * My.Forms.Main.NextPane, My.Forms.Main.Location.Y + 28 * My.Forms.Main.NextPane, Width, Height)
        DataGridView1.DataSource = DTX
        ' Sorting needs the data source bound first.
        DataGridView1.Sort(DataGridView1.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
        ' DRO is late-bound and must expose Id.
        Text = "In " & My.Forms.Camera.CamName & " (" & FormatNumber(My.Forms.Camera.FOV.X, 1) & "' x " & FormatNumber(My.Forms.Camera.FOV.Y, 1) & "') with " + DRO.Id
        Show()
    End Sub

End Class
End Namespace
