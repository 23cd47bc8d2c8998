' Recomputes horizontal and vertical field of view whenever the dialog loads or any of the four
' numeric inputs changes. Results go into the public FOV_X and FOV_Y fields and are shown rounded
' to whole numbers. The fields stay readable after OK closes the dialog.
Namespace WindowsApplication1
Public Class FOV_Calc
    ''' <summary>
    ''' Declared without a type, so they hold Object values, which are boxed Doubles once Figure_FOV
    ''' runs.
    ''' </summary>
    Public FOV_X, FOV_Y

    Private Sub Dialog16_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Figure_FOV()
    End Sub
    Private Sub Focal_Length_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Focal_Length.ValueChanged
        Call Figure_FOV()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Pixel_Size_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pixel_Size.ValueChanged
        Call Figure_FOV()
    End Sub

    Private Sub NPixels_X_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NPixels_X.ValueChanged
        Call Figure_FOV()
    End Sub

    Private Sub NPixels_Y_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NPixels_Y.ValueChanged
        Call Figure_FOV()
    End Sub

    Sub Figure_FOV()
        ' Pixel size times pixel count is scaled by 206/60 and divided by focal length. For
        ' example, pixel size 9, 1000 pixels and focal length 1000 give 206/60*9*1000/1000 = 30.9.
        FOV_X = 206 / 60 * CDbl(Pixel_Size.Value) * CDbl(NPixels_X.Value) / CDbl(Focal_Length.Value)
        FOV_Y = 206 / 60 * CDbl(Pixel_Size.Value) * CDbl(NPixels_Y.Value) / CDbl(Focal_Length.Value)
        ' FormatNumber with zero decimals rounds only the displayed text, so 30.9 shows as 31
        ' while FOV_X keeps 30.9.
        GUI_FOV_X.Text = FormatNumber(FOV_X, 0)
        GUI_FOV_Y.Text = FormatNumber(FOV_Y, 0)
    End Sub

End Class

End Namespace
