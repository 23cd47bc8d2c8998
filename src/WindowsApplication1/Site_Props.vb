' Site settings dialog. Choosing CCDSoft as the acquisition program forces Shuffle sequencing on
' the main form and the camera dialog, and hides the main form's N_Ha and GUI_H controls. Any
' other choice brings those controls back and unlocks the sequence selector, but leaves its
' current value in place. Changing the longitude or the east/west choice recomputes a default time
' zone and limits Site_TZone to one hour either side of it, within -12 to 12.
Imports System.Math
Namespace WindowsApplication1
Public Class Site_Props

#Region " Windows Form Designer generated code "

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

#End Region

    Private Sub Site_Acquisition_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Site_Acquisition.SelectedIndexChanged
        ' CCDSoft only runs Shuffle sequences, so the selector is set and locked on the camera
        ' dialog as well as on the main form's camera.
        If Site_Acquisition.Text = "CCDSoft" Then
            My.Forms.Form1.Camera.Sequence_Type = "Shuffle"
            My.Forms.Form1.N_Ha.Visible = False
            My.Forms.Form1.GUI_H.Visible = False
            My.Forms.Camera_Props.GUI_Sequence_Type.Text = "Shuffle"
            My.Forms.Camera_Props.GUI_Sequence_Type.Enabled = False
        Else
            ' The sequence type is not restored here; it stays Shuffle until the user changes it.
            My.Forms.Camera_Props.GUI_Sequence_Type.Enabled = True
            My.Forms.Form1.N_Ha.Visible = True
            My.Forms.Form1.GUI_H.Visible = True
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        My.Forms.Horizon.ShowDialog()
        ' Disposing the default instance makes the next use of My.Forms.Horizon create a fresh
        ' form.
        My.Forms.Horizon.Dispose()
    End Sub

    'Changes time zone default value based on longitude input
    Private Sub Site_Longitude_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Site_Longitude.ValueChanged
        ' Floor runs before the west negation, so west values round toward zero: 74 W gives
        ' Floor(4.93) = 4, then -4; 75 W gives -5, a range of -6 to -4.
        Dim Value As Object = Math.Floor(Site_Longitude.Value / 15)
        If WestButton.Checked Then
            Value = -Value
        End If
        ' The limits are set before Value, so the new default lies inside the allowed range when
        ' it is assigned.
        Site_TZone.Minimum = Value - 1
        If Site_TZone.Minimum < -12 Then
            Site_TZone.Minimum = -12
        End If
        Site_TZone.Maximum = Value + 1
        If Site_TZone.Maximum > 12 Then
            Site_TZone.Maximum = 12
        End If
        Site_TZone.Value = Value
    End Sub

    'Changes time zone default value based on longitude input
    Private Sub WestButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WestButton.CheckedChanged
        ' This is the same calculation as the longitude handler, so the zone follows a hemisphere
        ' switch without a change of longitude.
        Dim Value As Object = Math.Floor(Site_Longitude.Value / 15)
        If WestButton.Checked Then
            Value = -Value
        End If
        Site_TZone.Minimum = Value - 1
        If Site_TZone.Minimum < -12 Then
            Site_TZone.Minimum = -12
        End If
        Site_TZone.Maximum = Value + 1
        If Site_TZone.Maximum > 12 Then
            Site_TZone.Maximum = 12
        End If
        Site_TZone.Value = Value
    End Sub

    'Changes time zone default value based on longitude input
    Private Sub EastButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EastButton.CheckedChanged
        ' This duplicates the west handler so the zone updates whichever radio button raises the
        ' event.
        Dim Value As Object = Math.Floor(Site_Longitude.Value / 15)
        If WestButton.Checked Then
            Value = -Value
        End If
        Site_TZone.Minimum = Value - 1
        If Site_TZone.Minimum < -12 Then
            Site_TZone.Minimum = -12
        End If
        Site_TZone.Maximum = Value + 1
        If Site_TZone.Maximum > 12 Then
            Site_TZone.Maximum = 12
        End If
        Site_TZone.Value = Value
    End Sub
End Class
End Namespace
