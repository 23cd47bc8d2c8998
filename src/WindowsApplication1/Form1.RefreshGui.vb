' Rebuilds the main form's display from form-level session, site, plan and catalog state. The
' state is refreshed first by calling Create_Plan and then copied into labels, colors, numeric
' fields and the target picture. Times are day fractions, and values at or above 1.0 fall on the
' next day. Everything shown for a target is read through Target_List(Target), which maps the
' on-screen position to a catalog index. Call it after any change to those variables, because
' nothing here writes them back except the check box and panel states it sets.
#Region " Imports "
Imports RestoreState.RestoreState
Imports System.IO.Ports
Imports System.Math
Imports ChartFX.Lite
Imports System.Drawing.Drawing2D
Imports System.Media.SystemSounds
Imports System.Environment
Imports SyD.Shareware.Registration
Imports System.Security.Permissions
Imports Microsoft.Win32

#End Region

Namespace WindowsApplication1
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
#Region " Form Refresh "
    ''' <summary>
    ''' Create_Plan runs first so that Plan_Start, Plan_End, Plan_Names and the durations shown
    ''' below reflect the current targets before any control is painted.
    ''' </summary>
    Sub Refresh_GUI()
        'Refreshes appearance of main form graphical user interface when something changes values of variables associated with it.
        'Retrieves Current Date and Time
        Create_Plan()      'Creates Tonight's session plan provided site settings, variables, and the final targeted object list dictate.
        Dim RefrDate = Now
        ' Converts the clock to a fraction of a day, matching the planner's time scale. For
        ' example, 21:30:00 gives 21/24 + 30/1440 = 0.8958.
        Dim RefrNow As Double = Hour(RefrDate) / 24 + Minute(RefrDate) / 60 / 24 + Second(RefrDate) / 3600 / 24
        ' Resets the start label to the neutral color of the duration label, so the orange warning
        ' only stays while one of the tests below holds.
        GUI_Plan_Start.BackColor = GUI_Plan_Duration.BackColor
        ' The session is tonight and the current time is already past the plan start. GoTo 1 skips
        ' the remaining tests once orange is set.
        If Session_Date = Today And RefrNow > Plan_Start Then GUI_Plan_Start.BackColor = Color.Orange : GoTo 1
        ' Handles times after midnight on the session date by shifting the clock onto the next-day
        ' scale. For example, 01:00 becomes 1.0417, which is compared against Plan_Start and
        ' Dark_End.
        If Session_Date = Today And RefrNow + 1.0 < Dark_End And RefrNow + 1.0 > Plan_Start Then GUI_Plan_Start.BackColor = Color.Orange : GoTo 1
        ' The session was dated yesterday, so the current time is moved up by one day before
        ' comparing it to Plan_Start.
        If Session_Date = DateAdd("d", -1, Today) And RefrNow + 1 > Plan_Start Then GUI_Plan_Start.BackColor = Color.Orange : GoTo 1
1:
        'Displays session information on Target screen
        GUI_Session_Duration.Text = Format_HM(Session_Duration)
        GUI_Session_Date.Text = Session_Date.ToShortDateString
        GUI_Catalog_Header.Text = Catalog_Header
        GUI_Graph_T1.Text = Format_HM(Dark_Start)
        ' The graph axis labels split the dark window into quarters. For example, with Dark_Start
        ' 0.875 and Dark_End 1.1875, the second label is 0.875 + 0.25 × 0.3125 = 0.953125.
        GUI_Graph_T2.Text = Format_HM(Dark_Start + 1 / 4 * (Dark_End - Dark_Start))
        GUI_Graph_T3.Text = Format_HM(Dark_Start + 1 / 2 * (Dark_End - Dark_Start))
        GUI_Graph_T4.Text = Format_HM(Dark_Start + 3 / 4 * (Dark_End - Dark_Start))
        GUI_Graph_T5.Text = Format_HM(Dark_End)
        GUI_Sun_Rise.Text = Format_HM(Sun_Rise)
        GUI_Sun_Set.Text = Format_HM(Sun_Set)
        GUI_Dark_Start.Text = Format_HM(Dark_Start)
        GUI_Dark_End.Text = Format_HM(Dark_End)
        ' Any time of 1.0 or more lies past midnight, so its label reads "Tomorrow".
        If Sun_Rise >= 1.0 Then GUI_SUN_RISE_INFO.Text = "Sunrise Tomorrow" Else GUI_SUN_RISE_INFO.Text = "Sunrise Today"
        If Sun_Set >= 1.0 Then GUI_SUN_SET_INFO.Text = "Sunset Tomorrow" Else GUI_SUN_SET_INFO.Text = "Sunset Today"
        If Dark_Start >= 1.0 Then GUI_DARK_START_INFO.Text = "Darkness Begins Tomorrow" Else GUI_DARK_START_INFO.Text = "Darkness Begins Today"
        If Dark_End >= 1.0 Then GUI_DARK_END_INFO.Text = "Darkness Ends Tomorrow" Else GUI_DARK_END_INFO.Text = "Darkness Ends Today"
        ' These filter names and catalog colors are set whatever Target_Count is. When there are
        ' targets, the block below sets them again and replaces the colors with ones looked up
        ' from the filter names.
        GUI_L.Text = Catalog_L_Fltr(Target_List(Target))
        GUI_R.Text = Catalog_R_Fltr(Target_List(Target))
        GUI_G.Text = Catalog_G_Fltr(Target_List(Target))
        GUI_B.Text = Catalog_B_Fltr(Target_List(Target))
        GUI_H.Text = Catalog_H_Fltr(Target_List(Target))
        N_Lum.BackColor = Catalog_L_Fltr_Color(Target_List(Target))
        N_Red.BackColor = Catalog_R_Fltr_Color(Target_List(Target))
        N_Grn.BackColor = Catalog_G_Fltr_Color(Target_List(Target))
        N_Blu.BackColor = Catalog_B_Fltr_Color(Target_List(Target))
        N_Ha.BackColor = Catalog_H_Fltr_Color(Target_List(Target))
        ' The repeat controls only apply to targets whose sequence type is "Shuffle".
        If Catalog_Sequence_Type(Target_List(Target)) = "Shuffle" Then Repeat_Panel.Visible = True Else Repeat_Panel.Visible = False
        GroupBox5.Enabled = Session.N_S_Targets > 0
        ' Saving is offered only while the current plan is unsaved.
        Save_Plan.Enabled = Plan_Saved = False
        ' When CCDSoft is the acquisition program, the Ha filter controls are hidden and the
        ' camera's sequence type cannot be changed.
        N_Ha.Visible = Not (Site_Acquisition = "CCDSoft") : GUI_H.Visible = Not (Site_Acquisition = "CCDSoft")
        Camera_Props.GUI_Sequence_Type.Enabled = Not (Site_Acquisition = "CCDSoft")
        GUI_Moon_Info.Text = Moon_Info
        ' A negative Moon_Time means there is no moon event to show, so the label is left blank.
        If Moon_Time >= 0 Then
            GUI_Moon_Time.Text = Format_HM((Moon_Time))
        Else
            GUI_Moon_Time.Text = ""
        End If
        ' Moon_Illum is a fraction shown as a whole percentage. For example, 0.437 gives "44%".
        GUI_Moon_Illum.Text = FormatNumber(100 * Moon_Illum, 0) & "%"
        ' Target is zero-based, so the first target shows as "1 of N".
        GUI_Target.Text = FormatNumber(Target + 1, 0) & " of " & FormatNumber(Target_Count, 0)
        ' With no targets in the plan, the start and end times are still shown, but duration and
        ' remaining time are left blank.
        If Plan_Names = "" Then
            GUI_Plan_Objs.Text = "No targets selected"
            GUI_Plan_Start.Text = Format_HM(Plan_Start)
            GUI_Plan_End.Text = Format_HM(Plan_End)
            GUI_Plan_Duration.Text = ""
            GUI_Plan_Remaining.Text = ""
        Else
            GUI_Plan_Objs.Text = Plan_Names
            GUI_Plan_Start.Text = Format_HM(Plan_Start)
            GUI_Plan_End.Text = Format_HM(Plan_End)
            GUI_Plan_Duration.Text = Format_HM(Plan_Duration)
            GUI_Plan_Remaining.Text = Format_HM(Plan_Remaining)
        End If
        'Displays each target's information in the GUI
        Dim Old_Image As Image = GUI_Picture.Image
        If Target_Count > 0 Then
            'Draws picture for each object
            If oFS.FileExists(DSS_Folder & "\" & Catalog_ID(Target_List(Target)) & ".gif") Then
                ' Picture sources are tried in a fixed order. First a .gif in the DSS folder, then
                ' a credited catalog image, then a .jpg in the DSS folder, and finally the catalog
                ' image with no credit.
                GUI_Picture.Image = Bitmap.FromFile(DSS_Folder & "\" & Catalog_ID(Target_List(Target)) & ".gif")
                GUI_Credit.Text = "Your SkyView DSS image"
            ElseIf Not (Catalog_Credit(Target_List(Target)) = "") Then
                GUI_Picture.Image = Bitmap.FromFile(Catalog_Image(Target_List(Target)))
                GUI_Credit.Text = "By " + Catalog_Credit(Target_List(Target))
            ElseIf oFS.FileExists(DSS_Folder & "\" & Catalog_ID(Target_List(Target)) & ".jpg") Then
                GUI_Picture.Image = Bitmap.FromFile(DSS_Folder & "\" & Catalog_ID(Target_List(Target)) & ".jpg")
                GUI_Credit.Text = "NASA SkyView DSS image"
            Else
                GUI_Picture.Image = Bitmap.FromFile(Catalog_Image(Target_List(Target)))
                GUI_Credit.Text = ""
            End If
            'Reads information from Catalog and places it into the GUI
            GUI_Object.Text = Catalog_ID(Target_List(Target))
            GUI_Size.Text = FormatNumber(Catalog_Size(Target_List(Target)), 1)
            GUI_Mag.Text = FormatNumber(Catalog_Mag(Target_List(Target)), 1)
            GUI_Type.Text = Catalog_Type(Target_List(Target))
            GUI_Name.Text = Catalog_Aliases(Target_List(Target))
            GUI_Start.Text = Format_HM(Catalog_From(Target_List(Target)))
            GUI_Transit.Text = Format_HM(Catalog_Transit(Target_List(Target)))
            GUI_End.Text = Format_HM(Catalog_Until(Target_List(Target)))
            GUI_Duration.Text = Format_HM(Catalog_Duration(Target_List(Target)))
            GUI_RA.Text = Format_DMS(Catalog_RA(Target_List(Target)))
            GUI_DEC.Text = Format_DEC(Catalog_DC(Target_List(Target)))
            GUI_Angle.Text = FormatNumber(Catalog_Angle(Target_List(Target)), 1)
            GUI_L.Text = Catalog_L_Fltr(Target_List(Target))
            GUI_R.Text = Catalog_R_Fltr(Target_List(Target))
            GUI_G.Text = Catalog_G_Fltr(Target_List(Target))
            GUI_B.Text = Catalog_B_Fltr(Target_List(Target))
            GUI_H.Text = Catalog_H_Fltr(Target_List(Target))

            ' The colors come from the filter names now in the labels, replacing the catalog
            ' colors set earlier.
            N_Lum.BackColor = Find_Filter_Color(GUI_L.Text)
            N_Red.BackColor = Find_Filter_Color(GUI_R.Text)
            N_Grn.BackColor = Find_Filter_Color(GUI_G.Text)
            N_Blu.BackColor = Find_Filter_Color(GUI_B.Text)
            N_Ha.BackColor = Find_Filter_Color(GUI_H.Text)

            ' The second index of Catalog_LRGBH selects the filter, in the order 0 = L, 1 = R, 2 =
            ' G, 3 = B, 4 = Ha.
            N_Lum.Value = Catalog_LRGBH(Target_List(Target), 0)
            N_Red.Value = Catalog_LRGBH(Target_List(Target), 1)
            N_Grn.Value = Catalog_LRGBH(Target_List(Target), 2)
            N_Blu.Value = Catalog_LRGBH(Target_List(Target), 3)
            N_Ha.Value = Catalog_LRGBH(Target_List(Target), 4)

            ' For OSC or DSLR cameras only the first filter row is used, so the other four filter
            ' labels and counts are hidden.
            If GUI_L.Text = "OSC" Or GUI_L.Text = "DSLR" Then
                GUI_R.Visible = False
                GUI_G.Visible = False
                GUI_B.Visible = False
                GUI_H.Visible = False
                N_Red.Visible = False
                N_Grn.Visible = False
                N_Blu.Visible = False
                N_Ha.Visible = False
            Else
                GUI_R.Visible = True
                GUI_G.Visible = True
                GUI_B.Visible = True
                GUI_H.Visible = True
                N_Red.Visible = True
                N_Grn.Visible = True
                N_Blu.Visible = True
                N_Ha.Visible = True
            End If
            GUI_N_Cycles.Value = Catalog_N_Cycles(Target_List(Target))
            ' The total frame count is cycles times the sum of the five filter counts. For
            ' example, 3 × (10 + 5 + 5 + 5 + 0) = 75.
            GUI_Frames.Text = FormatNumber(Catalog_N_Cycles(Target_List(Target)) * (Catalog_LRGBH(Target_List(Target), 0) + Catalog_LRGBH(Target_List(Target), 1) + Catalog_LRGBH(Target_List(Target), 2) + Catalog_LRGBH(Target_List(Target), 3) + Catalog_LRGBH(Target_List(Target), 4)), 0)

            'Dynamics
            If Catalog_Checked(Target_List(Target)) = CheckState.Indeterminate Then
                ' An Indeterminate catalog state marks a target for the eligibility tests. A
                ' target that starts after the plan ends is made ineligible.
                If Catalog_From(Target_List(Target)) > Plan_End Then                'Checks the Start Time for the Target against the Plan End time
                    GUI_Check_Target.CheckState = CheckState.Unchecked
                    GUI_Check_Target.Enabled = False
                    GUI_Check_Target.Text = "Ineligible"
                    GUI_Start.BackColor = Color.Tomato
                    GUI_End.BackColor = GUI_Transit.BackColor
                    GUI_Plan_End.BackColor = Color.Tomato
                End If
                ' A target that becomes unavailable before the plan ends is also made ineligible.
                ' When both tests hold, this test runs second and decides which time turns red.
                ' When neither holds, the check box keeps whatever state it already had.
                If Catalog_Until(Target_List(Target)) < Plan_End Then
                    GUI_Check_Target.CheckState = CheckState.Unchecked
                    GUI_Check_Target.Enabled = False
                    GUI_Check_Target.Text = "Ineligible"
                    GUI_Start.BackColor = GUI_Transit.BackColor
                    GUI_End.BackColor = Color.Tomato
                    GUI_Plan_End.BackColor = Color.Tomato
                End If
            Else
                ' Otherwise the check box mirrors the catalog state, and all three time labels
                ' return to the neutral color.
                GUI_Check_Target.CheckState = Catalog_Checked(Target_List(Target))
                GUI_Check_Target.Enabled = True
                GUI_Check_Target.Text = "Add to Plan"
                GUI_Start.BackColor = GUI_Transit.BackColor
                GUI_End.BackColor = GUI_Transit.BackColor
                GUI_Plan_End.BackColor = GUI_Transit.BackColor
            End If
            If GUI_Check_Target.CheckState = CheckState.Checked Then
                LRGBH_Panel.Enabled = True
                ' For a planned target, the graph uses its scheduled start and start plus
                ' duration.
                Trnst_Wndw.Text = Graph_N(Dark_Start, Dark_End, Catalog_Start(Target_List(Target)), Catalog_Transit(Target_List(Target)), Catalog_Start(Target_List(Target)) + Catalog_Duration(Target_List(Target)), Target_List(Target))
            Else
                LRGBH_Panel.Enabled = False
                GUI_Frames.Text = "0"
                ' For an unplanned target, the graph uses its full From and Until window, and zero
                ' frames are reported.
                Trnst_Wndw.Text = Graph_N(Dark_Start, Dark_End, Catalog_From(Target_List(Target)), Catalog_Transit(Target_List(Target)), Catalog_Until(Target_List(Target)), Target_List(Target))
            End If

            ' EZ_Guide is only available with TheSky6 as the planetarium program.
            EZ_Guide.Enabled = Site_Planetarium = "TheSky6"
            DSS_Event.Enabled = True
            In_FOV_Event.Enabled = True
            ' Lunar separation is the Distance result between the moon's position and the target's
            ' position, rounded to a whole number.
            Lun_Sep.Text = FormatNumber(Distance(Moon_RA, Moon_DEC, Catalog_RA(Target_List(Target)), Catalog_DC(Target_List(Target))), 0)
        Else
            ' With no targets, a placeholder picture is shown, every field is cleared, the counts
            ' are zeroed, and cycles are reset to 1 so the cycles control stays at a sensible
            ' value.
            GUI_Picture.Image = Bitmap.FromFile(Thumbnail_Folder + "\NO_IMAGE.jpg")
            GUI_Target.Text = ""
            GUI_Object.Text = ""
            GUI_Size.Text = ""
            GUI_Mag.Text = ""
            GUI_Type.Text = ""
            GUI_Name.Text = ""
            GUI_Start.Text = ""
            GUI_Transit.Text = ""
            GUI_End.Text = ""
            GUI_Duration.Text = ""
            GUI_Frames.Text = ""
            GUI_RA.Text = ""
            GUI_DEC.Text = ""
            GUI_Credit.Text = ""
            N_Lum.Value = 0
            N_Red.Value = 0
            N_Grn.Value = 0
            N_Blu.Value = 0
            N_Ha.Value = 0
            GUI_N_Cycles.Value = 1
            GUI_Angle.Text = ""
            GUI_Check_Target.CheckState = CheckState.Unchecked
            Trnst_Wndw.Text = ""
            EZ_Guide.Enabled = False
            DSS_Event.Enabled = False
            In_FOV_Event.Enabled = False
            Lun_Sep.Text = ""
        End If
        ' The previous picture is disposed only after it has been replaced by a different object.
        ' This releases its resources without freeing the image still on display.
        If Old_Image IsNot Nothing AndAlso Old_Image IsNot GUI_Picture.Image Then Old_Image.Dispose()
        ' The refresh leaves the form restored to normal size and no longer forced on top.
        WindowState = FormWindowState.Normal
        TopMost = False
    End Sub
#End Region
End Class
End Namespace
