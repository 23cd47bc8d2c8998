Imports System.io
Imports System.Globalization
Imports System.Xml.Serialization
Imports SyD.Shareware.Registration
Imports System.Security.Cryptography
Imports System.Math
Imports SyD.Shareware.Registration.RegistrationService
Imports SyD.Shareware.Registration.EncryptionDecryption

Namespace WindowsApplication1
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Function GST(ByVal JDate) ' Calculates the Greenwich Sidereal Time [JDate=Julian Date]
        Dim TU
        ' TU counts Julian centuries of 36525 days from 2451545, using the date truncated to a
        ' whole day plus 0.5.
        TU = ((Int(JDate) + 0.5) - 2451545) / 36525
        ' Dividing by 360 gives the result in turns rather than degrees, so 0.25 means 90 degrees
        ' or 6 sidereal hours.
        GST = Range(280.46061837 + 360.98564736629 * (JDate - 2451545) + (0.000387933 * TU * TU) - (TU * TU * TU / 38710000)) / 360
    End Function

    Public Function Julian_Date(ByVal S_Date) ' Calculates the Julian date
        ' DateDiff counts whole calendar days, so the time of day is dropped and the result always
        ' ends in .5. For example, 2 Jan 1978 gives 2443510.5.
        Julian_Date = DateDiff("d", DateValue("1/1/1978"), S_Date) + 2443509.5
    End Function

    ''' <summary>
    ''' RA is in hours (0 to 24) and DC in degrees. Site_Latitude must already hold the site before
    ''' calling. The result is a three-letter month name, or "" when the target never rises.
    ''' </summary>
    Public Function Best_Month(ByVal RA, ByVal DC)
        ' This function doesn't actually find the best month - that would be different every year.
        ' Instead what it does is show the time of year where the target will be in the best position.
        ' In other words, when the target will be transiting at or be at the meridian at the middle of
        ' astronomical twilight.

        RA = RA + 10 / 60 ' These calculations handle the zone between midnight and midnight - all assume the target will
        ' be at the meridian at midnight; the equations also then help fill in the intervening times,
        ' in effect providing a 'best season' rather than 'best month'.  In the (not detailed) equations below,
        ' the 10 minutes added to the RA converts it from the real RA (what is seen in a chart or by date/time
        ' calculated by more accurate software) to a value a bit more convenient for working with calendar dates.
        ' Near the spring equinox the following may be considered a rough equation - the value used may vary:
        '    Date = 12 hours minus (3.93 days * RA) + X days
        ' The 12 hours minus is so that at RA=0 hrs the "date" = midnight; 3.94 days is the difference between
        ' a solar day and a sidereal day (23 hrs 56 min 4 sec) times 365.25 days (in a year) divided by 360 degrees
        ' (in a circle) which gives the number of "days" per 15 degrees of RA which is equivalent to an hour.

        If RA > 24.0 Then RA = RA - 24.0
        Best_Month = ""

        If Site_Latitude >= 0 Then
            ' Northern sites see the target only if its declination exceeds the latitude minus 90,
            ' so it clears the horizon at some point. Otherwise "" is returned. At latitude 40, DC
            ' -55 gives -5 and no month.
            If (DC + (90 - Site_Latitude)) >= 0 Then
                ' Each month covers two hours of the shifted RA. The table is identical for both
                ' hemispheres, so latitude decides only whether a month is given, never which one.
                If (RA >= 1) And (RA < 3) Then
                    Best_Month = "Oct"
                ElseIf (RA >= 3) And (RA < 5) Then
                    Best_Month = "Nov"
                ElseIf (RA >= 5) And (RA < 7) Then
                    Best_Month = "Dec"
                ElseIf (RA >= 7) And (RA < 9) Then
                    Best_Month = "Jan"
                ElseIf (RA >= 9) And (RA < 11) Then
                    Best_Month = "Feb"
                ElseIf (RA >= 11) And (RA < 13) Then
                    Best_Month = "Mar"
                ElseIf (RA >= 13) And (RA < 15) Then
                    Best_Month = "Apr"
                ElseIf (RA >= 15) And (RA < 17) Then
                    Best_Month = "May"
                ElseIf (RA >= 17) And (RA < 19) Then
                    Best_Month = "Jun"
                ElseIf (RA >= 19) And (RA < 21) Then
                    Best_Month = "Jul"
                ElseIf (RA >= 21) And (RA < 23) Then
                    Best_Month = "Aug"
                ElseIf (RA >= 23) Or (RA < 1) Then
                    Best_Month = "Sep"
                End If
            End If
        Else
            ' Southern mirror of the test: the declination must not exceed 90 plus the (negative)
            ' latitude. At latitude -30, DC up to 60 qualifies.
            If (-DC + (90 + Site_Latitude)) >= 0 Then
                If (RA >= 1) And (RA < 3) Then
                    Best_Month = "Oct"
                ElseIf (RA >= 3) And (RA < 5) Then
                    Best_Month = "Nov"
                ElseIf (RA >= 5) And (RA < 7) Then
                    Best_Month = "Dec"
                ElseIf (RA >= 7) And (RA < 9) Then
                    Best_Month = "Jan"
                ElseIf (RA >= 9) And (RA < 11) Then
                    Best_Month = "Feb"
                ElseIf (RA >= 11) And (RA < 13) Then
                    Best_Month = "Mar"
                ElseIf (RA >= 13) And (RA < 15) Then
                    Best_Month = "Apr"
                ElseIf (RA >= 15) And (RA < 17) Then
                    Best_Month = "May"
                ElseIf (RA >= 17) And (RA < 19) Then
                    Best_Month = "Jun"
                ElseIf (RA >= 19) And (RA < 21) Then
                    Best_Month = "Jul"
                ElseIf (RA >= 21) And (RA < 23) Then
                    Best_Month = "Aug"
                ElseIf (RA >= 23) Or (RA < 1) Then
                    Best_Month = "Sep"
                End If
            End If
        End If
    End Function

    Private Sub CriteriaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CriteriaToolStripMenuItem.Click

        Dim old_date As Object = Session_Date

        ' Saving happens before the dialog opens, so edits are kept whichever button closes it.
        Save_Targets() ' Save any changes the user made.

        Targ_Criteria.GUI_Session_Date.Value = Session_Date ' The one criteria we don't want to change.
        Targ_Criteria.GUI_Filter_Min_Duration.Minimum = 0
        ' The maximum is the session length rounded down to quarter hours, with 96 per day. A
        ' session of 0.3 days (7.2 h) gives 28/96, which is 7 h.
        Targ_Criteria.GUI_Filter_Min_Duration.Maximum = Math.Floor(96 * Session_Duration) / 96
        ' The stored filter is clamped first so the Value assigned next cannot exceed the new
        ' Maximum.
        If Filter_Min_Duration > Targ_Criteria.GUI_Filter_Min_Duration.Maximum Then
            Filter_Min_Duration = Math.Floor(96 * Session_Duration) / 96
        End If
        Targ_Criteria.GUI_Filter_Min_Duration.Value = Filter_Min_Duration
        Targ_Criteria.GUI_Filter_Min_Duration.Increment = 1 / 96 ' Fifteen minutes
        Targ_Criteria.Min_Avail_Overlay.Text = Format_HM(Filter_Min_Duration)

        Targ_Criteria.GUI_Filter_Size.Value = Filter_Size
        Targ_Criteria.GUI_Largest_Size.Value = Filter_MaxSize
        Targ_Criteria.GUI_Filter_Elevation.Value = Filter_Elevation
        Targ_Criteria.GUI_Filter_Elevation.Maximum = Math.Abs(Site_Latitude) + 90
        Targ_Criteria.GUI_Filter_Mag.Value = Filter_Mag

        ' Bounds are rounded inward to 5-minute steps (288 per day), so the override start always
        ' lies within the dark window. A Dark_Start of 0.8 gives 231/288.
        Targ_Criteria.Override_Start_Time.Minimum = Math.Ceiling(12 * 24 * Dark_Start) / (12 * 24)
        Targ_Criteria.Override_Start_Time.Maximum = Math.Floor(12 * 24 * Dark_End) / (12 * 24)

        Targ_Criteria.Plan_Start_Override.CheckState = Plan_Override

        If Targ_Criteria.ShowDialog() = DialogResult.OK Then
            ' If none of the filter inputs changed, only the override settings are taken and the
            ' display is refreshed, with no recalculation.
            If (old_date = Targ_Criteria.GUI_Session_Date.Value) And (CStr(Filter_Min_Duration) = CStr(Targ_Criteria.GUI_Filter_Min_Duration.Value)) And (Filter_Size = CDbl(Targ_Criteria.GUI_Filter_Size.Value)) And (CDbl(Targ_Criteria.GUI_Largest_Size.Value) = Filter_MaxSize) And (Filter_Elevation = CDbl(Targ_Criteria.GUI_Filter_Elevation.Value)) And (Filter_Mag = CDbl(Targ_Criteria.GUI_Filter_Mag.Value)) Then
                Plan_Override = Targ_Criteria.Plan_Start_Override.CheckState
                Plan_Override_Time = Targ_Criteria.Override_Start_Time.Value
                Refresh_GUI()
            Else
                ' Recalc_All is raised only for a new date. Filter-only changes still recalculate,
                ' but without it.
                If Not (old_date = Targ_Criteria.GUI_Session_Date.Value) Then
                    Recalc_All = True
                End If
                Session_Date = Targ_Criteria.GUI_Session_Date.Value
                Filter_Min_Duration = Targ_Criteria.GUI_Filter_Min_Duration.Value
                Filter_Size = Targ_Criteria.GUI_Filter_Size.Value
                Filter_MaxSize = Targ_Criteria.GUI_Largest_Size.Value
                Filter_Elevation = Targ_Criteria.GUI_Filter_Elevation.Value
                Filter_Mag = Targ_Criteria.GUI_Filter_Mag.Value
                Plan_Override = Targ_Criteria.Plan_Start_Override.CheckState
                Plan_Override_Time = Targ_Criteria.Override_Start_Time.Value
                Calculate_All()
            End If
        Else
            ' Restore everything to prior state.
            Session_Date = old_date
            JD = Julian_Date(Session_Date)
            DST = Daylight_Savings(Session_Date)
            ' JD must be recomputed before this call, since the lunar data is derived from it.
            Get_Lunar_Session(JD)
            Refresh_GUI()
        End If
    End Sub

    Private Sub SiteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SiteToolStripMenuItem.Click

        Save_Targets() ' Save any changes the user made.

        ' Coordinates are stored signed but edited as a magnitude plus a hemisphere button. Zero
        ' counts as North or East.
        Site_Props.Site_Latitude.Value = Math.Abs(Site_Latitude)
        If Site_Latitude >= 0 Then
            Site_Props.NorthButton.Checked = True
        Else
            Site_Props.SouthButton.Checked = True
        End If
        Site_Props.Site_Longitude.Value = Math.Abs(Site_Longitude)
        If Site_Longitude >= 0 Then
            Site_Props.EastButton.Checked = True
        Else
            Site_Props.WestButton.Checked = True
        End If
        Site_Props.Site_Altitude.Value = Site_Altitude
        ' The time zone may move only one hour either way per edit, kept within -12 to 12. A zone
        ' of 12 allows 11 to 12.
        Site_Props.Site_TZone.Minimum = Site_TimeZone - 1
        If Site_Props.Site_TZone.Minimum < -12 Then
            Site_Props.Site_TZone.Minimum = -12
        End If
        Site_Props.Site_TZone.Maximum = Site_TimeZone + 1
        If Site_Props.Site_TZone.Maximum > 12 Then
            Site_Props.Site_TZone.Maximum = 12
        End If
        Site_Props.Site_TZone.Value = Site_TimeZone
        Site_Props.Site_Twilight.Value = Site_Twilight
        Site_Props.Site_Planetarium.Text = Site_Planetarium
        Site_Props.Site_Acquisition.Text = Site_Acquisition
        If Site_DST_Used = True Then
            Site_Props.Site_DST_Used.CheckState = CheckState.Checked
        Else
            Site_Props.Site_DST_Used.CheckState = CheckState.Unchecked
        End If

        If Site_Props.ShowDialog() = DialogResult.OK Then
            Site_Latitude = Site_Props.Site_Latitude.Value
            If Site_Props.SouthButton.Checked Then
                Site_Latitude = -Site_Latitude
            End If
            Site_Longitude = Site_Props.Site_Longitude.Value
            Site_TimeZone = Site_Props.Site_TZone.Value
            If Site_Props.WestButton.Checked Then
                Site_Longitude = -Site_Longitude
            End If
            Site_Altitude = Site_Props.Site_Altitude.Value
            Site_Twilight = Site_Props.Site_Twilight.Value

            Site_Planetarium = Site_Props.Site_Planetarium.Text
            Site_Acquisition = Site_Props.Site_Acquisition.Text

            If Site_Props.Site_DST_Used.CheckState = CheckState.Checked Then
                Site_DST_Used = True
            Else
                Site_DST_Used = False
            End If

            ' Recalculation runs only on OK; Cancel leaves every site value untouched.
            Calculate_All()
        End If
    End Sub
End Class ' Form1
End Namespace
