Namespace WindowsApplication1
Public Class Targ_Criteria

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Plan_Start_Override_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Plan_Start_Override.CheckedChanged
        Dim Extra As Object
        If Plan_Start_Override.CheckState = CheckState.Checked Then
            Extra = Now
            ' Current time as a fraction of a day, e.g. 21:02:00 gives 0.87639.
            Extra = Hour(Extra) / 24 + Minute(Extra) / 1440 + Second(Extra) / 86400
            If Form1.Session_Date = Today And Extra >= Override_Start_Time.Minimum Then
                ' 288 is the number of five-minute steps in a day: 0.87639 × 288 = 252.4, rounded
                ' up to 253, gives 0.87847, which is 21:05.
                Override_Start_Time.Value = Math.Ceiling(288 * Extra) / 288
            ElseIf Form1.Session_Date = Today() And Extra + 1.0 < Override_Start_Time.Maximum Then
                Override_Start_Time.Value = (Math.Ceiling(288 * Extra) / 288) + 1.0
            ElseIf Form1.Session_Date = DateAdd("d", -1, Today()) And Extra + 1 < Override_Start_Time.Maximum Then
                Override_Start_Time.Value = (Math.Ceiling(288 * Extra) / 288) + 1.0
            Else
                Override_Start_Time.Value = (Math.Ceiling(288 * Form1.Dark_Start) / 288)
            End If
            GUI_Start_Time.Text = Form1.Format_HM(Override_Start_Time.Value)
        Else
            Override_Start_Time.Value = Override_Start_Time.Minimum
            GUI_Start_Time.Text = ""
        End If
    End Sub

    Private Sub NumericUpDown2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Override_Start_Time.ValueChanged
        If Plan_Start_Override.CheckState = CheckState.Checked Then
            GUI_Start_Time.Text = Form1.Format_HM(Override_Start_Time.Value)
        Else
            GUI_Start_Time.Text = ""
        End If
    End Sub

    Private Sub GUI_Filter_Min_Duration_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GUI_Filter_Min_Duration.ValueChanged
        Min_Avail_Overlay.Text = Form1.Format_HM(GUI_Filter_Min_Duration.Value)
    End Sub
    Private Sub GUI_Session_Date_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GUI_Session_Date.ValueChanged


        Form1.Session_Date = GUI_Session_Date.Value
        Form1.JD = Form1.Julian_Date(Form1.Session_Date)
        Form1.DST = Form1.Daylight_Savings(Form1.Session_Date)
        Form1.Get_Lunar_Session(Form1.JD)

        ' The longest allowed availability is the dark span in whole hours: 9.6 hours floors to 9,
        ' or 0.375 of a day.
        If GUI_Filter_Min_Duration.Value > Math.Floor(24 * (Form1.Dark_End - Form1.Dark_Start)) / 24 Then
            GUI_Filter_Min_Duration.Value = Math.Floor(24 * (Form1.Dark_End - Form1.Dark_Start)) / 24
        End If
        GUI_Filter_Min_Duration.Maximum = Math.Floor(24 * (Form1.Dark_End - Form1.Dark_Start)) / 24

        Min_Avail_Overlay.Text = Form1.Format_HM(GUI_Filter_Min_Duration.Value)

        ' If the box was checked, unchecking fires CheckedChanged, which moves the value to the
        ' old Minimum before the new bounds are set.
        Plan_Start_Override.CheckState = CheckState.Unchecked
        Override_Start_Time.Minimum = Form1.Dark_Start
        Override_Start_Time.Maximum = Form1.Dark_End
        ' Rounding up to five minutes can pass Dark_End on a very short night. NumericUpDown
        ' throws when Value exceeds Maximum, so the unrounded start is used instead.
        If (Math.Ceiling(288 * Form1.Dark_Start) / 288 > Override_Start_Time.Maximum) Then
            Override_Start_Time.Value = Form1.Dark_Start
        Else
            Override_Start_Time.Value = (Math.Ceiling(288 * Form1.Dark_Start) / 288)
        End If
        GUI_Start_Time.Text = ""
    End Sub

    ''' <summary>
    ''' Each handler keeps smallest at or below largest. The event it triggers finds the pair equal
    ''' and stops.
    ''' </summary>
    Private Sub GUI_Filter_Size_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GUI_Filter_Size.ValueChanged
        If GUI_Filter_Size.Value > GUI_Largest_Size.Value Then GUI_Largest_Size.Value = GUI_Filter_Size.Value
    End Sub

    Private Sub GUI_Largest_Size_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GUI_Largest_Size.ValueChanged
        If GUI_Largest_Size.Value < GUI_Filter_Size.Value Then GUI_Filter_Size.Value = GUI_Largest_Size.Value
    End Sub
End Class
End Namespace
