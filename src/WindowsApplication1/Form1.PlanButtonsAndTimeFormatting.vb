' Handles the plan buttons on the main form and supplies angle and time conversion helpers. The
' button handlers work on form-wide state (Session_Date, Target, Target_Count, Plan_Saved) and
' call Refresh_GUI after changing it so the display matches. The parsing helpers turn sexagesimal
' text into decimal degrees or into a fraction of a day. The formatting helpers turn numbers back
' into text. Format_HM expects a fraction of a day, while Format_HMS expects plain hours, so
' callers must pass the matching unit.
Imports System
Imports System.Windows.Forms
Imports System.Windows
Imports Microsoft
Imports System.IO.Ports
Imports Microsoft.Win32
Imports System.Math
Imports WindowsApplication1.ASCOM.DriverAccess
Imports System.xml
Namespace WindowsApplication1
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Save_Plan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Save_Plan.Click
        ' Builds a zero-padded year-month-day string by hand, so month 3 and day 5 come out as
        ' "-03-05" rather than "-3-5".
        Dim Date_String = CStr(Year(Session_Date)) & "-"
        If Month(Session_Date) < 10 Then Date_String += "0"
        Date_String += CStr(Month(Session_Date)) & "-"
        If Day(Session_Date) < 10 Then Date_String += "0"
        Date_String += CStr(Day(Session_Date))

        ' Plan_Saved is set only when Save_Session reports success and the acquisition setting is
        ' one of the three listed values; otherwise it keeps its previous value.
        If Save_Session(Date_String) = True Then
            If Site_Acquisition = "CCDAP" Or Site_Acquisition = "ACP" Or Site_Acquisition = "MaxImDL" Then Plan_Saved = True
        End If

        ' Runs whether or not the save succeeded, so the GUI always reflects the current
        ' Plan_Saved state.
        Refresh_GUI()
    End Sub

    Private Sub View_Plan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles View_Plan.Click
        ' The dialog text is rebuilt from Display_Session each time, so it shows the current plan
        ' rather than a stale copy.
        Plan_View.RichTextBox1.Text = Display_Session()
        Plan_View.ShowDialog()
    End Sub
    Private Sub Next_In_Plan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Next_In_Plan.Click
        ' Step_Index limits the search to one full lap, so the loop ends even when no target is
        ' checked.
        Dim Step_Index = 0
        Target += 1
        ' Wraps the index so the targets are treated as a ring.
        If Target = Target_Count Then Target = 0
        ' The first advance plus up to Target_Count - 1 more gives at most Target_Count moves.
        ' With 4 targets, Target = 1 and only index 3 checked, it stops at 3. With none checked,
        ' it returns to the starting target.
        While Step_Index < Target_Count - 1 And Not Catalog_Checked(Target_List(Target)) = CheckState.Checked
            Target += 1
            If Target = Target_Count Then Target = 0
            Step_Index += 1
        End While
        Refresh_GUI()
    End Sub
    ''' <summary>
    ''' Gives a four-quadrant angle in radians for the point (X, Y). For example, X = -1 and Y = 1
    ''' gives Atan(-1) + PI = 3*PI/4.
    ''' </summary>
    Function Atan2(ByVal Y, ByVal X)
        If X = 0 Then
            ' The vertical-axis case avoids dividing by zero; Y = 0 here also yields +PI/2.
            Atan2 = (Math.PI / 2)
            If Y < 0 Then Atan2 = -(Math.PI / 2)
        Else
            Atan2 = Atan(Y / X)
            ' Atan only covers -PI/2..PI/2, so left-half-plane points are moved by PI into the
            ' correct quadrant.
            If X < 0 And Y >= 0 Then Atan2 = Atan2 + Math.PI
            If X < 0 And Y < 0 Then Atan2 = Atan2 - Math.PI
        End If
    End Function
    Function Daylight_Savings(ByVal S_Date) As Object
        '********************************************************************************************************************************************************
        'Purpose: Determines if Daylight Savings Time is in effect.
        'Output value is 1 if DST Used and shift is required, 0 if standard time is in effect.
        '********************************************************************************************************************************************************
        '
        Dim DST_Correction = 0
        If Site_DST_Used = True Then 'Correct UT for Universal Time Correction by adding 1 hour only if the user has identified that the local Site Uses Daylight Savings Time. 
            ' In 2006, the result is 1 from April 2 through October 28, checked month by month.
            If Year(S_Date) = 2006 Then
                If Month(S_Date) > 4 And Month(S_Date) < 10 Then
                    DST_Correction = 1
                End If
                If Month(S_Date) = 4 And Day(S_Date) >= 2 Then
                    DST_Correction = 1
                End If
                If Month(S_Date) = 10 And Day(S_Date) < 29 Then
                    DST_Correction = 1
                End If
            End If
            If Year(S_Date) >= 2007 Then
                If Month(S_Date) > 3 And Month(S_Date) < 11 Then
                    DST_Correction = 1
                ElseIf Month(S_Date) = 3 And Day(S_Date) >= 14 Then
                    DST_Correction = 1
                ElseIf Month(S_Date) = 3 And Day(S_Date) >= 8 Then
                    ' For March 8-13, the code finds the first Sunday strictly after the date. If
                    ' that Sunday falls past the 14th, the Sunday within 8-14 is on or before the
                    ' date, so the date is on or after the second Sunday of March.
                    Dim ts = DateAdd(DateInterval.Day, 1, S_Date)
                    While Weekday(ts) <> vbSunday
                        ts = DateAdd(DateInterval.Day, 1, ts)
                    End While
                    If Day(ts) > 14 Then
                        DST_Correction = 1
                    End If

                ElseIf Month(S_Date) = 11 And Day(S_Date) <= 7 Then
                    ' For November 1-7, a next Sunday that is still within the first seven days
                    ' means the first Sunday of November has not yet been reached, so DST still
                    ' applies.
                    Dim ts = DateAdd(DateInterval.Day, 1, S_Date)
                    While Weekday(ts) <> vbSunday
                        ts = DateAdd(DateInterval.Day, 1, ts)
                    End While
                    If Day(ts) <= 7 Then
                        DST_Correction = 1
                    End If
                End If
            End If

        End If

        Daylight_Savings = DST_Correction

    End Function

    Function Input_DMS(ByVal S_Time) As Object
        '************************************************************************************************************
        'Purpose: Inputs a string of the form "DD:MM:SS.ss".  Converts to decimal degrees.  Returns the decimal degrees value.
        'Minutes and seconds must be between 0-60.
        '   DD:MM:SS.ss
        '   +/-DD:MM:SS.ss
        '   N/E/S/W DD:MM:SS.ss
        '************************************************************************************************************
        '
        Dim Sign_Multiplier = 1
        Dim Colon_Index
        'handle sign and hemisphere prefix notation
        Colon_Index = InStr(S_Time, "+")
        If Colon_Index > 0 Then
            S_Time = Trim(Mid(S_Time, Colon_Index + 1))
        Else
            Colon_Index = InStr(S_Time, "N")
            If Colon_Index > 0 Then
                S_Time = Trim(Mid(S_Time, Colon_Index + 1))
            Else
                Colon_Index = InStr(S_Time, "E")
                If Colon_Index > 0 Then
                    S_Time = Trim(Mid(S_Time, Colon_Index + 1))
                Else
                    Colon_Index = InStr(S_Time, "-")
                    If Colon_Index > 0 Then
                        S_Time = Trim(Mid(S_Time, Colon_Index + 1))
                        Sign_Multiplier = -1
                    Else
                        Colon_Index = InStr(S_Time, "S")
                        If Colon_Index > 0 Then
                            S_Time = Trim(Mid(S_Time, Colon_Index + 1))
                            Sign_Multiplier = -1
                        Else
                            Colon_Index = InStr(S_Time, "W")
                            If Colon_Index > 0 Then
                                S_Time = Trim(Mid(S_Time, Colon_Index + 1))
                                Sign_Multiplier = -1
                            End If
                        End If
                    End If
                End If
            End If
        End If
        'DD:MM:SS.ss
        Dim Deg_Part = 0
        Dim Min_Part = 0
        Dim Sec_Part = 0
        ' A colon is needed for any value to be read. Text without one, or with the colon in
        ' position 1, leaves all parts at 0 and returns 0.
        Colon_Index = InStr(S_Time, ":")
        If Colon_Index > 1 Then
            Deg_Part = CDbl(Trim(Mid(S_Time, 1, Colon_Index - 1)))
            S_Time = Trim(Mid(S_Time, Colon_Index + 1))
            Colon_Index = InStr(S_Time, ":")
            ' With only one colon, for example "12:30", the minutes are never parsed and the
            ' result is just 12.
            If Colon_Index > 1 Then
                Min_Part = CDbl(Trim(Mid(S_Time, 1, Colon_Index - 1)))
                S_Time = Trim(Mid(S_Time, Colon_Index + 1))
                Sec_Part = CDbl(Trim(S_Time))
            End If
        End If
        ' Trace: "-12:30:36" becomes -(12 + 30/60 + 36/3600) = -12.51.
        Input_DMS = Sign_Multiplier * (Deg_Part + (Min_Part / 60) + (Sec_Part / 3600))
    End Function
    Function Input_HM(ByVal S_Time) As Object
        '************************************************************************************************************
        'Purpose: Inputs a string of the form "HH:MM" or in plain decimal hours form.
        'Converts to fraction of one day (i.e. 24 hours = 1).
        '************************************************************************************************************
        Dim Hour_Part, Min_Part, Sec_Part
        Hour_Part = 0 : Min_Part = 0 : Sec_Part = 0
        ' InStr returns a position, and any nonzero position counts as True. A leading colon such
        ' as ":45" leaves the hour at 0.
        If InStr(S_Time, ":") Then
            If InStr(S_Time, ":") > 1 Then
                Hour_Part = CDbl(Trim(Mid(S_Time, 1, InStr(S_Time, ":") - 1)))
            End If
            ' Everything after the first colon is read as minutes. Sec_Part is never set, so it
            ' always adds 0.
            Min_Part = CDbl(Trim(Mid(S_Time, InStr(S_Time, ":") + 1)))
        Else
            Hour_Part = CDbl(Trim(Mid(S_Time, 1)))
        End If
        ' Trace: "6:30" becomes 6.5 / 24 = 0.2708; plain "1.5" becomes 1.5 / 24 = 0.0625.
        Input_HM = (Hour_Part + (Min_Part / 60) + (Sec_Part / 3600)) / 24   'Value is expressed in Fraction of One Day
    End Function
    Function Format_Latitude(ByVal Lat) As Object
        '*********************************************************************************************************************************************************************************************************'
        'Purpose: Converts a Latitude value into a string with the format "N/S dd mm.m'".
        '*********************************************************************************************************************************************************************************************************'
        If Lat >= 0 Then
            ' The hemisphere letter carries the sign, so Format_DMS always receives a non-negative
            ' value.
            Format_Latitude = "N " + Format_DMS(Lat)
        Else
            Format_Latitude = "S " + Format_DMS(-Lat)
        End If

    End Function
    Function Format_Longitude(ByVal Lng) As Object
        '*********************************************************************************************************************************************************************************************************'
        '*********************************************************************************************************************************************************************************************************
        'Puropse: Converts a Longitude value into a string with the format "E/W dd mm.m'".
        '*********************************************************************************************************************************************************************************************************
        If Lng >= 0 Then                               'geodetic location prefix
            ' As with latitude, the sign is moved into the E/W letter and the magnitude is
            ' formatted.
            Format_Longitude = "E " + Format_DMS(Lng)
        Else
            Format_Longitude = "W " + Format_DMS(-Lng)
        End If

    End Function
    Function Format_HM(ByVal D_Time) As Object
        '**********************************************************************************************
        'Purpose:   Converts a double value (as fraction of a day, i.e. 24 hours = 1) into a string with the format "HH:MM"
        '**********************************************************************************************
        Dim Hi, Lo, HF, LF
        Dim Time_Prefix = ""
        ' A negative input is formatted by its magnitude with a leading "-".
        If D_Time < 0 Then D_Time = -D_Time : Time_Prefix = "-"
        ' A single day is removed, so values from 1 to just under 2 wrap to the next day's clock
        ' time.
        If D_Time >= 1.0 Then D_Time = D_Time - 1.0
        ' Trace: 0.7604 gives 24 * 0.7604 = 18.2496, so Hi = 18 and 0.2496 * 60 = 14.976, so Lo =
        ' 14. The 0.976 remainder rounds Lo to 15, giving "18:15".
        Hi = Int(24 * D_Time)
        Lo = Int(60 * (24 * D_Time - Hi))
        'Round to nearest minute
        If 60 * (24 * D_Time - Hi) - Lo >= 0.5 Then
            Lo = Lo + 1
            ' The rounding carry can ripple into the hour. For example, 0.99999 gives 23:59.99,
            ' which becomes 23:60, then 24:00, and finally "00:00".
            If Lo = 60 Then
                Lo = 0
                Hi = Hi + 1
            End If
            If Hi = 24 Then Hi = 0
        End If
        If Hi < 10 Then HF = "0" & FormatNumber(Hi, 0) Else HF = FormatNumber(Hi, 0)
        If Lo < 10 Then LF = ":0" & FormatNumber(Lo, 0) Else LF = ":" & FormatNumber(Lo, 0, TriState.False)
        Format_HM = Time_Prefix + HF + LF
    End Function
    Function Format_HMS(ByVal D_Time) As Object
        '*********************************************************************************************************
        'Purpose: Converts a double value (in hours) into a string with the format "HH:MM:SS".
        '*********************************************************************************************************
        '
        Dim Hi = Int(D_Time)
        Dim Lo = Int(60 * (D_Time - Hi))
        Dim HF, LF, LSF
        ' Trace: 5.5042 hours gives Hi = 5 and 0.5042 * 60 = 30.252, so Lo = 30. Then 0.252 * 60 =
        ' 15.12, so the seconds are 15, giving "05:30:15".
        Dim Lo_Seconds = Int(60 * (60 * (D_Time - Hi) - Lo))
        'Round to nearest seconds
        If 60 * (60 * (D_Time - Hi) - Lo) - Lo_Seconds >= 0.5 Then
            Lo_Seconds = Lo_Seconds + 1
            If Lo_Seconds = 60 Then
                Lo_Seconds = 0
                Lo = Lo + 1
                If Lo = 60 Then
                    Lo = 0
                    Hi = Hi + 1
                End If
                ' The hour wraps at 24 only when a seconds carry pushes it there. An input of 24
                ' or more without a carry prints as is.
                If Hi = 24 Then Hi = 0
            End If
        End If
        If Hi < 10 Then HF = "0" & FormatNumber(Hi, 0) Else HF = FormatNumber(Hi, 0)
        If Lo < 10 Then LF = ":0" & FormatNumber(Lo, 0) Else LF = ":" & FormatNumber(Lo, 0, TriState.False)
        If Lo_Seconds < 10 Then LSF = ":0" & FormatNumber(Lo_Seconds, 0) Else LSF = ":" & FormatNumber(Lo_Seconds, 0, TriState.False)

        Format_HMS = HF + LF + LSF

    End Function


End Class
End Namespace
