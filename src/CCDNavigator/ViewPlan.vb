Namespace CCDNavigator
''' <summary>
''' Shows the session plan as read-only rich text; the form has no buttons.
''' </summary>
Public Class ViewPlan

    ''' <summary>
    ''' Shows the text under the given title and waits until the user closes the window.
    ''' </summary>
    Public Sub Launch(ByVal Title As String, ByVal Txt As String)
        Me.Text = Title
        RichTextBox1.Text = Txt
        Me.ShowDialog()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
End Namespace
