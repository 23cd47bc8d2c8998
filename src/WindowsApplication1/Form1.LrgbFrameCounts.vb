' Recalculates a catalog target's total imaging time whenever one of the luminance, red, green or
' blue frame-count controls changes, and stores the new count only when the result still fits the
' target's time window. Each handler runs the same calculation over all five filter counts,
' reading the current value of every control rather than only the one that changed. The handlers
' share the form-level catalog arrays, indexed through Target_List(Target). Each handler ends with
' Refresh_GUI, so the display is redrawn whether the change was accepted or not.
Namespace WindowsApplication1
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "


#End Region

    ''' <summary>
    ''' Runs only when at least one target exists, because Target_List(Target) is meaningless on an
    ''' empty list. Q is declared without a type, so it is an Object and the arithmetic is
    ''' late-bound.
    ''' </summary>
    Private Sub N_Lum_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles N_Lum.ValueChanged
        Dim Q
        If (Target_Count > 0) Then
            ' The time for each filter is the exposure seconds plus the download time for that
            ' filter's binning, multiplied by the frame count. Catalog_Dnld is indexed by bin
            ' minus 1, so bin 1 reads column 0. Red, green and blue all use Catalog_RGB_Bin.
            Q = (Catalog_L_Secs(Target_List(Target)) + Catalog_Dnld(Target_List(Target), (Catalog_L_Bin(Target_List(Target)) - 1))) * N_Lum.Value
            Q = Q + (Catalog_R_Secs(Target_List(Target)) + Catalog_Dnld(Target_List(Target), (Catalog_RGB_Bin(Target_List(Target)) - 1))) * N_Red.Value
            Q = Q + (Catalog_G_Secs(Target_List(Target)) + Catalog_Dnld(Target_List(Target), (Catalog_RGB_Bin(Target_List(Target)) - 1))) * N_Grn.Value
            Q = Q + (Catalog_B_Secs(Target_List(Target)) + Catalog_Dnld(Target_List(Target), (Catalog_RGB_Bin(Target_List(Target)) - 1))) * N_Blu.Value
            Q = Q + (Catalog_H_Secs(Target_List(Target)) + Catalog_Dnld(Target_List(Target), (Catalog_H_Bin(Target_List(Target)) - 1))) * N_Ha.Value
            ' The per-cycle sum is multiplied by the cycle count and raised by the overhead
            ' percentage. For example, 10 luminance frames of 300 s with a 10 s download give
            ' 3100; with 2 cycles this becomes 6200, and 10% overhead makes it 6820.
            Q = Q * Catalog_N_Cycles(Target_List(Target)) * (1 + (Catalog_Overhead(Target_List(Target)) / 100))
            ' Dividing by 86400 seconds per day turns the total into days, so 6820 becomes about
            ' 0.0789.
            Q = (Q / 86400)
            ' The count is accepted only when the duration fits between Start and Until and the
            ' target is checked. Both conditions are always evaluated, because And does not
            ' short-circuit.
            If ((Q <= (Catalog_Until(Target_List(Target)) - Catalog_Start(Target_List(Target)))) And (Catalog_Checked(Target_List(Target)) = CheckState.Checked)) Then
                ' Column 0 of Catalog_LRGBH holds the luminance count. When the count is rejected,
                ' the stored count and the duration keep their previous values.
                Catalog_LRGBH(Target_List(Target), 0) = N_Lum.Value
                Catalog_Duration(Target_List(Target)) = Q
            End If
            ' Refresh_GUI is called even when the new count was rejected.
            Refresh_GUI()
        End If
    End Sub

    ''' <summary>
    ''' Runs the same calculation as the luminance handler, but when the result is accepted it
    ''' writes the red count.
    ''' </summary>
    Private Sub N_Red_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles N_Red.ValueChanged
        Dim Q
        If (Target_Count > 0) Then
            Q = (Catalog_L_Secs(Target_List(Target)) + Catalog_Dnld(Target_List(Target), (Catalog_L_Bin(Target_List(Target)) - 1))) * N_Lum.Value
            Q = Q + (Catalog_R_Secs(Target_List(Target)) + Catalog_Dnld(Target_List(Target), (Catalog_RGB_Bin(Target_List(Target)) - 1))) * N_Red.Value
            Q = Q + (Catalog_G_Secs(Target_List(Target)) + Catalog_Dnld(Target_List(Target), (Catalog_RGB_Bin(Target_List(Target)) - 1))) * N_Grn.Value
            Q = Q + (Catalog_B_Secs(Target_List(Target)) + Catalog_Dnld(Target_List(Target), (Catalog_RGB_Bin(Target_List(Target)) - 1))) * N_Blu.Value
            Q = Q + (Catalog_H_Secs(Target_List(Target)) + Catalog_Dnld(Target_List(Target), (Catalog_H_Bin(Target_List(Target)) - 1))) * N_Ha.Value
            Q = Q * Catalog_N_Cycles(Target_List(Target)) * (1 + (Catalog_Overhead(Target_List(Target)) / 100))
            Q = (Q / 86400)
            If ((Q <= (Catalog_Until(Target_List(Target)) - Catalog_Start(Target_List(Target)))) And (Catalog_Checked(Target_List(Target)) = CheckState.Checked)) Then
                ' Column 1 of Catalog_LRGBH holds the red count.
                Catalog_LRGBH(Target_List(Target), 1) = N_Red.Value
                Catalog_Duration(Target_List(Target)) = Q
            End If
            Refresh_GUI()
        End If
    End Sub

    ''' <summary>
    ''' Runs the same calculation as the luminance handler, but when the result is accepted it
    ''' writes the green count.
    ''' </summary>
    Private Sub N_Grn_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles N_Grn.ValueChanged
        Dim Q
        If (Target_Count > 0) Then
            Q = (Catalog_L_Secs(Target_List(Target)) + Catalog_Dnld(Target_List(Target), (Catalog_L_Bin(Target_List(Target)) - 1))) * N_Lum.Value
            Q = Q + (Catalog_R_Secs(Target_List(Target)) + Catalog_Dnld(Target_List(Target), (Catalog_RGB_Bin(Target_List(Target)) - 1))) * N_Red.Value
            Q = Q + (Catalog_G_Secs(Target_List(Target)) + Catalog_Dnld(Target_List(Target), (Catalog_RGB_Bin(Target_List(Target)) - 1))) * N_Grn.Value
            Q = Q + (Catalog_B_Secs(Target_List(Target)) + Catalog_Dnld(Target_List(Target), (Catalog_RGB_Bin(Target_List(Target)) - 1))) * N_Blu.Value
            Q = Q + (Catalog_H_Secs(Target_List(Target)) + Catalog_Dnld(Target_List(Target), (Catalog_H_Bin(Target_List(Target)) - 1))) * N_Ha.Value
            Q = Q * Catalog_N_Cycles(Target_List(Target)) * (1 + (Catalog_Overhead(Target_List(Target)) / 100))
            Q = (Q / 86400)
            If ((Q <= (Catalog_Until(Target_List(Target)) - Catalog_Start(Target_List(Target)))) And (Catalog_Checked(Target_List(Target)) = CheckState.Checked)) Then
                ' Column 2 of Catalog_LRGBH holds the green count.
                Catalog_LRGBH(Target_List(Target), 2) = N_Grn.Value
                Catalog_Duration(Target_List(Target)) = Q
            End If
            Refresh_GUI()
        End If
    End Sub

    ''' <summary>
    ''' Runs the same calculation as the luminance handler, but when the result is accepted it
    ''' writes the blue count.
    ''' </summary>
    Private Sub N_Blu_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles N_Blu.ValueChanged
        Dim Q
        If (Target_Count > 0) Then
            Q = (Catalog_L_Secs(Target_List(Target)) + Catalog_Dnld(Target_List(Target), (Catalog_L_Bin(Target_List(Target)) - 1))) * N_Lum.Value
            Q = Q + (Catalog_R_Secs(Target_List(Target)) + Catalog_Dnld(Target_List(Target), (Catalog_RGB_Bin(Target_List(Target)) - 1))) * N_Red.Value
            Q = Q + (Catalog_G_Secs(Target_List(Target)) + Catalog_Dnld(Target_List(Target), (Catalog_RGB_Bin(Target_List(Target)) - 1))) * N_Grn.Value
            Q = Q + (Catalog_B_Secs(Target_List(Target)) + Catalog_Dnld(Target_List(Target), (Catalog_RGB_Bin(Target_List(Target)) - 1))) * N_Blu.Value
            Q = Q + (Catalog_H_Secs(Target_List(Target)) + Catalog_Dnld(Target_List(Target), (Catalog_H_Bin(Target_List(Target)) - 1))) * N_Ha.Value
            Q = Q * Catalog_N_Cycles(Target_List(Target)) * (1 + (Catalog_Overhead(Target_List(Target)) / 100))
            Q = (Q / 86400)
            If ((Q <= (Catalog_Until(Target_List(Target)) - Catalog_Start(Target_List(Target)))) And (Catalog_Checked(Target_List(Target)) = CheckState.Checked)) Then
                ' Column 3 of Catalog_LRGBH holds the blue count.
                Catalog_LRGBH(Target_List(Target), 3) = N_Blu.Value
                Catalog_Duration(Target_List(Target)) = Q
            End If
            ' Refresh_GUI is called after the blue check whether or not the count was stored.
            Refresh_GUI()
        End If
    End Sub

End Class
End Namespace
