' Lets the user pick one of ten filter buttons and passes the choice back through Camera_Props.
' Each button's handler copies that button's caption into Camera_Props.Filter and its background
' colour into Camera_Props.Color, then marks the dialog OK and closes it. The designer-set Text
' and BackColor of each button are therefore the data that choice carries.
Namespace WindowsApplication1
Public Class Fltr_Choose

    ''' <summary>
    ''' Handler numbers run one ahead of button numbers: Button1_Click handles Filter_0, up to
    ''' Button10_Click handling Filter_9. The Handles clause, not the method name, decides which
    ''' button is read.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Filter_0.Click
        Camera_Props.Filter = Filter_0.Text
        Camera_Props.Color = Filter_0.BackColor
        ' DialogResult is set before Close so a caller waiting on ShowDialog gets OK. Closing the
        ' form any other way skips these assignments, so a caller can check for OK before trusting
        ' Filter and Color.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Filter_1.Click
        Camera_Props.Filter = Filter_1.Text
        Camera_Props.Color = Filter_1.BackColor
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Filter_2.Click
        Camera_Props.Filter = Filter_2.Text
        Camera_Props.Color = Filter_2.BackColor
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Filter_3.Click
        Camera_Props.Filter = Filter_3.Text
        Camera_Props.Color = Filter_3.BackColor
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Filter_4.Click
        Camera_Props.Filter = Filter_4.Text
        Camera_Props.Color = Filter_4.BackColor
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Filter_5.Click
        Camera_Props.Filter = Filter_5.Text
        Camera_Props.Color = Filter_5.BackColor
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Filter_6.Click
        Camera_Props.Filter = Filter_6.Text
        Camera_Props.Color = Filter_6.BackColor
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Filter_7.Click
        Camera_Props.Filter = Filter_7.Text
        Camera_Props.Color = Filter_7.BackColor
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Filter_8.Click
        Camera_Props.Filter = Filter_8.Text
        Camera_Props.Color = Filter_8.BackColor
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Filter_9 is the last button wired here. Another button would need its own handler of this
    ''' same four-step shape.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Filter_9.Click
        Camera_Props.Filter = Filter_9.Text
        Camera_Props.Color = Filter_9.BackColor
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
End Class
End Namespace
