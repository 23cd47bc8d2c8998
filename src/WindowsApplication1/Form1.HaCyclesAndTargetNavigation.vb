' Handlers for the selected target's exposure plan and target navigation. Changing the Ha frame
' count or the cycle count recomputes the target's total duration in days. The new value is stored
' only if the duration fits between the target's Start and Until and the target is checked.
' Buttons move the shared Target index through Target_List, wrapping at either end, and every path
' finishes with Refresh_GUI.
Namespace WindowsApplication1
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    Private Sub N_Ha_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles N_Ha.ValueChanged
        If Target_Count > 0 Then
            Dim D As Object
            ' Each filter costs its exposure seconds plus a download time, times its frame count;
            ' the download column is the bin minus one, so bin 1 reads column 0.
            D = (Catalog_L_Secs(Target_List(Target)) + Catalog_Dnld(Target_List(Target), Catalog_L_Bin(Target_List(Target)) - 1)) * N_Lum.Value
            D = D + (Catalog_R_Secs(Target_List(Target)) + Catalog_Dnld(Target_List(Target), Catalog_RGB_Bin(Target_List(Target)) - 1)) * N_Red.Value
            D = D + (Catalog_G_Secs(Target_List(Target)) + Catalog_Dnld(Target_List(Target), Catalog_RGB_Bin(Target_List(Target)) - 1)) * N_Grn.Value
            D = D + (Catalog_B_Secs(Target_List(Target)) + Catalog_Dnld(Target_List(Target), Catalog_RGB_Bin(Target_List(Target)) - 1)) * N_Blu.Value
            D = D + (Catalog_H_Secs(Target_List(Target)) + Catalog_Dnld(Target_List(Target), Catalog_H_Bin(Target_List(Target)) - 1)) * N_Ha.Value
            ' Cycles and percentage overhead scale the per-cycle total: 1000 s per cycle, 3 cycles
            ' and 10 overhead give 3300 s, which the next line turns into about 0.038 days to
            ' compare with Until minus Start.
            D = D * Catalog_N_Cycles(Target_List(Target)) * (1 + Catalog_Overhead(Target_List(Target)) / 100)
            D = D / 86400
            ' When the plan is too long or the target is unchecked, the catalog keeps its old
            ' values and only Refresh_GUI runs.
            If (D <= Catalog_Until(Target_List(Target)) - Catalog_Start(Target_List(Target))) And Catalog_Checked(Target_List(Target)) = CheckState.Checked Then
                Catalog_LRGBH(Target_List(Target), 4) = N_Ha.Value
                Catalog_Duration(Target_List(Target)) = D
            End If
            Refresh_GUI()
        End If
    End Sub

    Private Sub GUI_N_Cycles_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GUI_N_Cycles.ValueChanged
        If Target_Count > 0 Then
            Dim D As Object
            D = (Catalog_L_Secs(Target_List(Target)) + Catalog_Dnld(Target_List(Target), Catalog_L_Bin(Target_List(Target)) - 1)) * N_Lum.Value
            D = D + (Catalog_R_Secs(Target_List(Target)) + Catalog_Dnld(Target_List(Target), Catalog_RGB_Bin(Target_List(Target)) - 1)) * N_Red.Value
            D = D + (Catalog_G_Secs(Target_List(Target)) + Catalog_Dnld(Target_List(Target), Catalog_RGB_Bin(Target_List(Target)) - 1)) * N_Grn.Value
            D = D + (Catalog_B_Secs(Target_List(Target)) + Catalog_Dnld(Target_List(Target), Catalog_RGB_Bin(Target_List(Target)) - 1)) * N_Blu.Value
            D = D + (Catalog_H_Secs(Target_List(Target)) + Catalog_Dnld(Target_List(Target), Catalog_H_Bin(Target_List(Target)) - 1)) * N_Ha.Value
            ' Uses the control's new cycle count rather than the stored Catalog_N_Cycles, so the
            ' candidate is tested before it is saved.
            D = D * GUI_N_Cycles.Value * (1 + Catalog_Overhead(Target_List(Target)) / 100)
            D = D / 86400
            If (D <= Catalog_Until(Target_List(Target)) - Catalog_Start(Target_List(Target))) And Catalog_Checked(Target_List(Target)) = CheckState.Checked Then
                Catalog_N_Cycles(Target_List(Target)) = GUI_N_Cycles.Value
                Catalog_Duration(Target_List(Target)) = D
            End If
            Refresh_GUI()
        End If
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ' Jumps to the first target; Button10 jumps to the last, which is -1 when Target_Count is
        ' 0.
        Target = 0
        Refresh_GUI()
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Target = Target_Count - 1
        Refresh_GUI()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Target += 1
        ' Wraps forward: with 5 targets, Target 4 becomes 5 and then 0.
        If Target >= Target_Count Then Target = 0
        Refresh_GUI()
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Target -= 1
        ' Wraps backward: Target 0 becomes -1 and then Target_Count - 1.
        If Target < 0 Then Target = Target_Count - 1
        Refresh_GUI()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EZ_Guide.Click
        ' The form stays hidden while EZ_Guider runs and is shown again once that call returns.
        Me.Visible = False
        EZ_Guider()
        Me.Visible = True
    End Sub

End Class
End Namespace
