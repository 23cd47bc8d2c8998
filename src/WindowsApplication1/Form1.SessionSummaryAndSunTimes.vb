#Region "Imports"
Imports System.Math
#End Region

Namespace WindowsApplication1
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '====================================================
    'Variable declarations, subs and functions    BEGINS
    '====================================================


    Function Display_Session()
        Dim J1, J2
        'This function assembles the session summary.  It is called by each of the display options.
        'Assemble summary statement

        Display_Session = ""

        ' A start of about 1.0 or later falls after midnight, so the following date is shown.
        If Plan_Start < 0.99999999999 Then
            Display_Session += "Session starts on " + Session_Date.ToShortDateString + " at " + Format_HM(Plan_Start) + vbCrLf + vbCrLf

        Else
            ' Session_Date is advanced only for this line and restored right after, so it keeps
            ' its value for other callers.
            Session_Date = DateAdd(DateInterval.Day, 1, Session_Date)
            Display_Session += "Session starts on " + Session_Date.ToShortDateString + " at " + Format_HM(Plan_Start) + vbCrLf + vbCrLf
            Session_Date = DateAdd(DateInterval.Day, -1, Session_Date)
        End If

        For J1 = 0 To Session.N_S_Targets - 1
            Display_Session += S_Target(J1).ID + " starts at " + Format_HM(S_Target(J1).Start) + " local time" + vbCrLf + vbCrLf
            Display_Session += vbTab + "RA = " + Export_RA(S_Target(J1).RA) + "   DEC = " + Export_DEC(S_Target(J1).DC) + "   PA = " + FormatNumber(S_Target(J1).Angle, 1) + " degs" + vbCrLf + vbCrLf
            If Guidestar_Export = True Then
                If S_Target(J1).Guidestar_Name = "?" Then
                    Display_Session += vbTab & "No guidestar selected" & vbCrLf & vbCrLf
                Else
                    Display_Session += vbTab & S_Target(J1).Guidestar_Name & " magnitude " & FormatNumber(S_Target(J1).Guidestar_Mag, 1) & " spectral class " & S_Target(J1).Guidestar_Class & " selected as guidestar" & vbCrLf & vbCrLf
                End If
            End If
            If S_Target(J1).Repeat > 1 Then
                Display_Session += vbTab & "Frame sequence repeated " & FormatNumber(S_Target(J1).Repeat, 0) & " times" & vbCrLf & vbCrLf
            End If
            For J2 = 0 To S_Target(J1).N_Sets - 1
                'Exposure
                Display_Session += vbTab
                ' OSC and DSLR are not filters, so the word "filter" is left out for them.
                If Not (S_Target(J1).Filter(J2) = "OSC" Or S_Target(J1).Filter(J2) = "DSLR") Then
                    Display_Session += S_Target(J1).Filter(J2) + " filter for "
                Else
                    Display_Session += S_Target(J1).Filter(J2) + " for "
                End If
                Display_Session += Printf(S_Target(J1).Count(J2), 3, 0) + " frames at "
                Display_Session += Printf(S_Target(J1).Exposure(J2), 3, 0) + " seconds"
                ' Binning is shown as square. For example, 2 gives "2x2".
                Display_Session += " binning " & FormatNumber(S_Target(J1).Bin(J2), 0) & "x" & FormatNumber(S_Target(J1).Bin(J2), 0)
                If Guidestar_Export = True Then
                    ' Shorter guide exposures get more decimals. For example, 0.05 shows as 0.050,
                    ' 0.5 as 0.50 and 2 as 2.0.
                    If S_Target(J1).Guide(J2) < 0.1 Then
                        Display_Session += " guiding " & FormatNumber(S_Target(J1).Guide(J2), 3) & " seconds"
                    ElseIf S_Target(J1).Guide(J2) < 1.0 Then
                        Display_Session += " guiding " & FormatNumber(S_Target(J1).Guide(J2), 2) & " seconds"
                    Else
                        Display_Session += " guiding " & FormatNumber(S_Target(J1).Guide(J2), 1) & " seconds"
                    End If
                End If
                Display_Session += vbCrLf
            Next J2
            Display_Session += vbCrLf
        Next J1

    End Function
    Sub Get_Solar_Session(ByVal JDate)

        '===================================================================
        'RETURNS local predictions of sunrise and sunset in hrs from noon
        '===================================================================

        'Copied from NOVA
        'This program calculates the rise and set times of the sun
        'It is an Excel Visual Basic for Application Macro converted from Sunrise Sunset.BAS

        'INPUTS
        'Year = 4 digit year (YYYY)
        'Month = 2 digit month (MM)
        'Day = 2 digit day of month (DD)
        'Alt = altitude in meters above sea level of location
        'Lat = North latitude of location in degrees
        'Lon = West longitude of location in degrees
        'Zone = time zone
        'Twi = angle of sin of depression of sun in degrees below zero
        'DST = daylight savings time offset

        'OUTPUTS
        'Trise = Rise time in hours past midnight for current day
        'Tset = set time in hours past midnight for current day
        'Zone and Twi and DST are INPUTS as stated above, not outputs.
        'Dark_Start!
        'Dark_End!

        '===================================================================
        Dim J1, J2 As Integer
        Dim J1A, J2A
        Dim T_Rise_Old, T_Set_Old
        Dim Dark_Start_Old
        Dim Dark_End_Old

        ' Get_Solar_Data overwrites the shared sun fields, so the next day is computed first and
        ' its results are copied before the current day is computed.
        Get_Solar_Data(JDate + 1) 'Get next day's data - take the last pass
        ' Times are fractions of a day from local midnight, so adding 1.0 moves the next day's
        ' times onto the current day's scale. For example, a rise at 0.25 becomes 1.25.
        J1A = Sun_Rise + 1.0 'Store the next day's data
        J2A = Sun_Set + 1.0
        Dark_Start_Old = Dark_Start + 1.0
        Dark_End_Old = Dark_End + 1.0

        Get_Solar_Data(JDate) 'Get current day's data
        ' Equal rise and set means the sun does not cross the horizon today, so the current day's
        ' value is kept instead of the next day's.
        If Sun_Rise = Sun_Set Then 'Test for no sunset at this time
            J1A = Sun_Rise
        End If
        ' Equal values mean darkness is not reached today, so the session's darkness starts at the
        ' next day's dark end.
        If Dark_Start = Dark_End Then 'Front not defined
            Dark_Start = Dark_End_Old
        ElseIf Dark_Start <= Sun_Set Then
            Dark_Start = Dark_Start_Old
        End If

        ' After this, Sun_Rise and Dark_End refer to the morning after the session, while Sun_Set
        ' stays on the current day.
        Sun_Rise = J1A 'Take the last pass results
        Dark_End = Dark_End_Old

    End Sub
    Sub Get_Solar_Data(ByVal JDate) 'This sub gets the solar data for the input date

        'USES JDate and Site Data to get Sun Position and Transit Time
        Dim AC
        Dim Alt, Azm
        Dim COSX, SINY, COSY 'Required by atan2 routine
        Dim T, L, S, M, R, E, LAMDA, W, PP1, PP2, TA, OBLIQ, DEC, X, Y
        Dim SINW, COSW
        Const DEG As Double = 180 / PI

        'Get data for the input date (not calculating at midnight)

        'Reference code, page 7
        T = (JDate - 2415020.0) / 36525
        ' T is in Julian centuries of 36525 days counted from JD 2415020.0.
        L = Range(279.69668 + 36000.76892 * T + 0.0003025 * T * T)
        M = Range(358.47583 + 35999.04975 * T - 0.00015 * T * T - 0.0000033 * T * T * T)
        E = Range(0.01675104 - 0.0000418 * T - 0.000000126 * T * T)
        R = Range((1.91946 - (0.004789 * T) - (0.000014 * T * T)) * Sin(M * PI / 180) + (0.020094 - 0.0001 * T) * Sin(2 * M * PI / 180) + 0.000293 * Sin(3 * M * PI / 180))
        'end reference code, page 7

        LAMDA = Range(L + R)
        W = Range(259.18 - 1934.142 * T)
        PP1 = Range(LAMDA - 0.00569 - 0.00479 * Sin(W * PI / 180))

        'Reference code, page 8
        OBLIQ = Range(23.452294 - (0.0130125 * T) - (0.00000164 * T * T) + (0.000000503 * T * T * T) + 0.00256 * Cos(W * PI / 180))
        'end reference code, page 8

        COSY = Cos(OBLIQ * PI / 180) * Sin(PP1 * PI / 180)
        COSX = Cos(PP1 * PI / 180)
        ' Dividing by 15 turns degrees into hours, since 360 degrees equal 24 hours.
        Sun_RA = Range(DEG * Atan2(COSY, COSX)) / 15

        Sun_DEC = DEG * Math.Asin(Sin(OBLIQ * PI / 180) * Sin(PP1 * PI / 180))

        'Compute local sunrise and sunset in hours from midnight at the time of the
        '"Sun_Transit"
        '
        'Reference code, page 21

        Sun_Transit = Range(15 * (Sun_RA + Site_TimeZone + DST) - Site_Longitude - 360 * GST(JDate))
        COSY = -0.01454 - Sin(Site_Latitude * PI / 180) * Sin(Sun_DEC * PI / 180) 'Top
        COSX = Cos(Site_Latitude * PI / 180) * Cos(Sun_DEC * PI / 180) 'Bottom

        ' With no valid hour angle, the sun never rises or never sets, so rise and set are both
        ' set to transit. Get_Solar_Session relies on this equality.
        If COSX = 0 Then
            Sun_Rise = Sun_Transit / 360
            Sun_Set = Sun_Transit / 360
        ElseIf Abs(COSY / COSX) > 1 Then
            Sun_Rise = Sun_Transit / 360
            Sun_Set = Sun_Transit / 360
        Else
            DEC = DEG * Math.Acos(COSY / COSX)
            Sun_Rise = Range(Sun_Transit - DEC) / 360
            Sun_Set = Range(Sun_Transit + DEC) / 360
        End If

        'Now compute local twilight in hours from midnight
        COSY = Sin(Site_Twilight * PI / 180) - Sin(Site_Latitude * PI / 180) * Sin(Sun_DEC * PI / 180) 'Top
        COSX = Cos(Site_Latitude * PI / 180) * Cos(Sun_DEC * PI / 180) 'Bottom

        ' When twilight depth is never reached, both dark times are set to the same value, which
        ' Get_Solar_Session treats as undefined.
        If COSX = 0 Then
            Dark_Start = Range(Sun_Transit + 180) / 360
            Dark_End = Range(Sun_Transit + 180) / 360
        ElseIf Abs(COSY / COSX) > 1 Then
            Dark_Start = Range(Sun_Transit + 180) / 360
            Dark_End = Range(Sun_Transit + 180) / 360
        Else
            DEC = DEG * Math.Acos(COSY / COSX)
            ' The evening limit lies after transit and the morning limit lies before it.
            Dark_Start = Range(Sun_Transit + DEC) / 360
            Dark_End = Range(Sun_Transit - DEC) / 360
        End If
        ' Transit stays in degrees until here because the rise, set and dark times above add hour
        ' angles to it in degrees.
        Sun_Transit = Sun_Transit / 360
        'end reference code, page 21

    End Sub
    '====================================================
    'Variable declarations, subs and functions      ENDS
    '====================================================

End Class
End Namespace
