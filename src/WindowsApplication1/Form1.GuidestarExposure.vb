' Estimates a guide-star exposure time for a named filter by scaling two reference exposures,
' stored on the guider menu, by the star's magnitude. The function looks up the filter's slot,
' clamps the magnitude into the reference range, and runs one of ten identical blocks that read
' that slot's pair of reference exposures. Each block derives a short estimate from the fainter
' reference and a long estimate from the brighter one, and bounds each by the other reference
' exposure. It returns their mean, or one of them, depending on the guide preference text. Every
' input is read from Guider_Menu controls when the call runs.
Imports Microsoft.Win32
Imports SyD.Shareware.Registration
Imports ChartFX.Lite
Imports System.Data.Odbc

Namespace WindowsApplication1

    Partial Public Class Form1
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Both parameters are untyped, so they arrive as Object, and every comparison and the
        ''' arithmetic below are late-bound. GS_Mag is a local copy and is overwritten by the
        ''' clamps, so the caller's value is left unchanged.
        ''' </summary>
        Public Function Guidestar_Exposure(ByVal Name, ByVal GS_Mag)
            'this function estimates a guidestar's exposure time based on ther reference values for 
            'a filter. A value for the filter is interpolated from the current GS magnitude

            If (GS_Mag < Guider_Menu.Ref_1_Mag.Value) Then
                GS_Mag = Guider_Menu.Ref_1_Mag.Value
            End If

            If (GS_Mag > Guider_Menu.Ref_2_Mag.Value) Then
                GS_Mag = Guider_Menu.Ref_2_Mag.Value
            End If

            ' Untyped locals hold Object values, which is why the clamps below can store control
            ' values straight into them.
            Dim Fltr_idx, Short_val, Long_val, return_val

            Fltr_idx = Find_Filter_Slot(Name)

            ' Stays 0 when the slot is outside 0 to 9, so an unmatched filter yields a zero
            ' exposure rather than an error.
            return_val = 0

            ' The ten slot blocks below differ only in which Ref_1_Fltr_n and Ref_2_Fltr_n pair
            ' they read. A change to the formula must be repeated in every block.
            If Fltr_idx = 0 Then

                ' A magnitude difference of 2.5 is a factor of 10 in brightness, so each estimate
                ' multiplies a reference exposure by 10^((star mag - reference mag)/2.5). For
                ' example, with references at magnitude 8 with 0.5 s and magnitude 13 with 10 s, a
                ' magnitude 10.5 star gives Short = 10 * 10^(-1) = 1.0 s.
                Short_val = Convert.ToDouble(Guider_Menu.Ref_2_Fltr_0.Value) * (10 ^ ((GS_Mag - Guider_Menu.Ref_2_Mag.Value) / 2.5))
                ' Same example, scaled from the bright reference: Long = 0.5 * 10^((10.5-8)/2.5) =
                ' 0.5 * 10 = 5.0 s.
                Long_val = Convert.ToDouble(Guider_Menu.Ref_1_Fltr_0.Value) * (10 ^ ((GS_Mag - Guider_Menu.Ref_1_Mag.Value) / 2.5))
                ' Sets a lower bound: the short estimate never drops below the bright star's
                ' reference exposure. In the example, 1.0 s stays as it is because it exceeds 0.5
                ' s.
                If (Short_val < Guider_Menu.Ref_1_Fltr_0.Value) Then
                    Short_val = Guider_Menu.Ref_1_Fltr_0.Value
                End If
                ' Sets an upper bound: the long estimate never exceeds the faint star's reference
                ' exposure. In the example, 5.0 s stays as it is because it is under 10 s.
                If (Long_val > Guider_Menu.Ref_2_Fltr_0.Value) Then
                    Long_val = Guider_Menu.Ref_2_Fltr_0.Value
                End If

                ' The default is the mean of the two estimates, which is (5.0 + 1.0) / 2 = 3.0 s
                ' in the example.
                return_val = (Long_val + Short_val) / 2

                ' Any preference text other than exactly "Short" or "Long" keeps the mean.
                If Guider_Menu.Guide_Preference.Text = "Short" Then return_val = Short_val
                If Guider_Menu.Guide_Preference.Text = "Long" Then return_val = Long_val

            End If

            ' Slot 1 repeats the slot 0 calculation with its own reference exposures. Slots 2 to 9
            ' below follow the same pattern.
            If Fltr_idx = 1 Then

                Short_val = Convert.ToDouble(Guider_Menu.Ref_2_Fltr_1.Value) * (10 ^ ((GS_Mag - Guider_Menu.Ref_2_Mag.Value) / 2.5))
                Long_val = Convert.ToDouble(Guider_Menu.Ref_1_Fltr_1.Value) * (10 ^ ((GS_Mag - Guider_Menu.Ref_1_Mag.Value) / 2.5))
                If (Short_val < Guider_Menu.Ref_1_Fltr_1.Value) Then
                    Short_val = Guider_Menu.Ref_1_Fltr_1.Value
                End If
                If (Long_val > Guider_Menu.Ref_2_Fltr_1.Value) Then
                    Long_val = Guider_Menu.Ref_2_Fltr_1.Value
                End If

                return_val = (Long_val + Short_val) / 2

                If Guider_Menu.Guide_Preference.Text = "Short" Then return_val = Short_val
                If Guider_Menu.Guide_Preference.Text = "Long" Then return_val = Long_val

            End If

            If Fltr_idx = 2 Then

                Short_val = Convert.ToDouble(Guider_Menu.Ref_2_Fltr_2.Value) * (10 ^ ((GS_Mag - Guider_Menu.Ref_2_Mag.Value) / 2.5))
                Long_val = Convert.ToDouble(Guider_Menu.Ref_1_Fltr_2.Value) * (10 ^ ((GS_Mag - Guider_Menu.Ref_1_Mag.Value) / 2.5))
                If (Short_val < Guider_Menu.Ref_1_Fltr_2.Value) Then
                    Short_val = Guider_Menu.Ref_1_Fltr_2.Value
                End If
                If (Long_val > Guider_Menu.Ref_2_Fltr_2.Value) Then
                    Long_val = Guider_Menu.Ref_2_Fltr_2.Value
                End If

                return_val = (Long_val + Short_val) / 2

                If Guider_Menu.Guide_Preference.Text = "Short" Then return_val = Short_val
                If Guider_Menu.Guide_Preference.Text = "Long" Then return_val = Long_val

            End If

            If Fltr_idx = 3 Then

                Short_val = Convert.ToDouble(Guider_Menu.Ref_2_Fltr_3.Value) * (10 ^ ((GS_Mag - Guider_Menu.Ref_2_Mag.Value) / 2.5))
                Long_val = Convert.ToDouble(Guider_Menu.Ref_1_Fltr_3.Value) * (10 ^ ((GS_Mag - Guider_Menu.Ref_1_Mag.Value) / 2.5))
                If (Short_val < Guider_Menu.Ref_1_Fltr_3.Value) Then
                    Short_val = Guider_Menu.Ref_1_Fltr_3.Value
                End If
                If (Long_val > Guider_Menu.Ref_2_Fltr_3.Value) Then
                    Long_val = Guider_Menu.Ref_2_Fltr_3.Value
                End If

                return_val = (Long_val + Short_val) / 2

                If Guider_Menu.Guide_Preference.Text = "Short" Then return_val = Short_val
                If Guider_Menu.Guide_Preference.Text = "Long" Then return_val = Long_val

            End If

            If Fltr_idx = 4 Then

                Short_val = Convert.ToDouble(Guider_Menu.Ref_2_Fltr_4.Value) * (10 ^ ((GS_Mag - Guider_Menu.Ref_2_Mag.Value) / 2.5))
                Long_val = Convert.ToDouble(Guider_Menu.Ref_1_Fltr_4.Value) * (10 ^ ((GS_Mag - Guider_Menu.Ref_1_Mag.Value) / 2.5))
                If (Short_val < Guider_Menu.Ref_1_Fltr_4.Value) Then
                    Short_val = Guider_Menu.Ref_1_Fltr_4.Value
                End If
                If (Long_val > Guider_Menu.Ref_2_Fltr_4.Value) Then
                    Long_val = Guider_Menu.Ref_2_Fltr_4.Value
                End If

                return_val = (Long_val + Short_val) / 2

                If Guider_Menu.Guide_Preference.Text = "Short" Then return_val = Short_val
                If Guider_Menu.Guide_Preference.Text = "Long" Then return_val = Long_val

            End If

            ' Slot 5 uses the same interpolation, bounds and preference handling as slot 0.
            If Fltr_idx = 5 Then

                Short_val = Convert.ToDouble(Guider_Menu.Ref_2_Fltr_5.Value) * (10 ^ ((GS_Mag - Guider_Menu.Ref_2_Mag.Value) / 2.5))
                Long_val = Convert.ToDouble(Guider_Menu.Ref_1_Fltr_5.Value) * (10 ^ ((GS_Mag - Guider_Menu.Ref_1_Mag.Value) / 2.5))
                If (Short_val < Guider_Menu.Ref_1_Fltr_5.Value) Then
                    Short_val = Guider_Menu.Ref_1_Fltr_5.Value
                End If
                If (Long_val > Guider_Menu.Ref_2_Fltr_5.Value) Then
                    Long_val = Guider_Menu.Ref_2_Fltr_5.Value
                End If

                return_val = (Long_val + Short_val) / 2

                If Guider_Menu.Guide_Preference.Text = "Short" Then return_val = Short_val
                If Guider_Menu.Guide_Preference.Text = "Long" Then return_val = Long_val

            End If

            If Fltr_idx = 6 Then

                Short_val = Convert.ToDouble(Guider_Menu.Ref_2_Fltr_6.Value) * (10 ^ ((GS_Mag - Guider_Menu.Ref_2_Mag.Value) / 2.5))
                Long_val = Convert.ToDouble(Guider_Menu.Ref_1_Fltr_6.Value) * (10 ^ ((GS_Mag - Guider_Menu.Ref_1_Mag.Value) / 2.5))
                If (Short_val < Guider_Menu.Ref_1_Fltr_6.Value) Then
                    Short_val = Guider_Menu.Ref_1_Fltr_6.Value
                End If
                If (Long_val > Guider_Menu.Ref_2_Fltr_6.Value) Then
                    Long_val = Guider_Menu.Ref_2_Fltr_6.Value
                End If

                return_val = (Long_val + Short_val) / 2

                If Guider_Menu.Guide_Preference.Text = "Short" Then return_val = Short_val
                If Guider_Menu.Guide_Preference.Text = "Long" Then return_val = Long_val

            End If

            If Fltr_idx = 7 Then

                Short_val = Convert.ToDouble(Guider_Menu.Ref_2_Fltr_7.Value) * (10 ^ ((GS_Mag - Guider_Menu.Ref_2_Mag.Value) / 2.5))
                Long_val = Convert.ToDouble(Guider_Menu.Ref_1_Fltr_7.Value) * (10 ^ ((GS_Mag - Guider_Menu.Ref_1_Mag.Value) / 2.5))
                If (Short_val < Guider_Menu.Ref_1_Fltr_7.Value) Then
                    Short_val = Guider_Menu.Ref_1_Fltr_7.Value
                End If
                If (Long_val > Guider_Menu.Ref_2_Fltr_7.Value) Then
                    Long_val = Guider_Menu.Ref_2_Fltr_7.Value
                End If

                return_val = (Long_val + Short_val) / 2

                If Guider_Menu.Guide_Preference.Text = "Short" Then return_val = Short_val
                If Guider_Menu.Guide_Preference.Text = "Long" Then return_val = Long_val

            End If

            If Fltr_idx = 8 Then

                Short_val = Convert.ToDouble(Guider_Menu.Ref_2_Fltr_8.Value) * (10 ^ ((GS_Mag - Guider_Menu.Ref_2_Mag.Value) / 2.5))
                Long_val = Convert.ToDouble(Guider_Menu.Ref_1_Fltr_8.Value) * (10 ^ ((GS_Mag - Guider_Menu.Ref_1_Mag.Value) / 2.5))
                If (Short_val < Guider_Menu.Ref_1_Fltr_8.Value) Then
                    Short_val = Guider_Menu.Ref_1_Fltr_8.Value
                End If
                If (Long_val > Guider_Menu.Ref_2_Fltr_8.Value) Then
                    Long_val = Guider_Menu.Ref_2_Fltr_8.Value
                End If

                return_val = (Long_val + Short_val) / 2

                If Guider_Menu.Guide_Preference.Text = "Short" Then return_val = Short_val
                If Guider_Menu.Guide_Preference.Text = "Long" Then return_val = Long_val

            End If

            ' Slot 9 is the highest slot handled. Any higher index from Find_Filter_Slot falls
            ' through all blocks and leaves the return value at 0.
            If Fltr_idx = 9 Then

                Short_val = Convert.ToDouble(Guider_Menu.Ref_2_Fltr_9.Value) * (10 ^ ((GS_Mag - Guider_Menu.Ref_2_Mag.Value) / 2.5))
                Long_val = Convert.ToDouble(Guider_Menu.Ref_1_Fltr_9.Value) * (10 ^ ((GS_Mag - Guider_Menu.Ref_1_Mag.Value) / 2.5))
                If (Short_val < Guider_Menu.Ref_1_Fltr_9.Value) Then
                    Short_val = Guider_Menu.Ref_1_Fltr_9.Value
                End If
                If (Long_val > Guider_Menu.Ref_2_Fltr_9.Value) Then
                    Long_val = Guider_Menu.Ref_2_Fltr_9.Value
                End If

                return_val = (Long_val + Short_val) / 2

                If Guider_Menu.Guide_Preference.Text = "Short" Then return_val = Short_val
                If Guider_Menu.Guide_Preference.Text = "Long" Then return_val = Long_val

            End If


            ' Assigning to the function name sets the result. The value is an Object holding the
            ' chosen estimate, or 0 when no block ran.
            Guidestar_Exposure = return_val

        End Function

    End Class

End Namespace
