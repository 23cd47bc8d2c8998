Namespace WindowsApplication1
Public Class EZ_Guide_3
    Public Help_Msg = ""


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        MsgBox(Help_Msg)

    End Sub

    ''' <summary>
    ''' Abort tells the caller to start calibration again; OK means continue guiding.
    ''' </summary>
    Private Sub Recal_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Recal_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub

    ''' <summary>
    ''' Retry tells the caller to fetch a FITS image.
    ''' </summary>
    Private Sub Get_FITS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Get_FITS.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Retry
        Me.Close()

    End Sub
End Class
End Namespace
