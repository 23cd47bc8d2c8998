' Finds the run of moonless dark nights around a date and describes the Moon's rise, set and
' visibility for a session night. Dark_Cycle and Annual_Dark_Cycle call Get_Lunar_Session day by
' day and treat a return of -3 as a dark day. Get_Lunar_Session reads the shared Moon_Rise,
' Moon_Set, Moon_Illum and Moon_DEC values filled by Get_Lunar_Rise_Set, which refines rise and
' set hour by hour through Calc_Moon_Rise and Calc_Moon_Set. Each call overwrites those shared
' values and Moon_Wndw, so later readers see only the last day computed.
Option Strict Off
Option Explicit On

Imports System.Math
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports ChartFX.Lite
Imports System.Drawing.Printing
Imports SyD.Shareware.Registration

Namespace WindowsApplication1
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Global Variables"
#End Region

#Region "Dark_Cycle"

    Sub Dark_Cycle(ByVal SDate)
        'Find the first dark day on or after the input date
        Do While Not (Get_Lunar_Session(Julian_Date(SDate)) = -3)
            ' If the input date falls inside a dark run, this loop does not move, and the backward
            ' scan below still finds the run's first day. For dark days 10 to 14 and an input of
            ' 12, the scan goes back to 9, then the next step moves it to 10.
            SDate = DateAdd("d", 1, SDate)
        Loop
        'scan back to the last lunar session day before that
        Do While (Get_Lunar_Session(Julian_Date(SDate)) = -3)
            SDate = DateAdd("d", -1, SDate)
        Loop
        'Increment the date to the first dark day in the cycle
        SDate = DateAdd("d", 1, SDate)
        'Scan forward to the end of the cycle
        Dim EDate
        EDate = DateAdd("d", 1, SDate)
        ' Stops on the first non-dark day, so the step below moves EDate back to the last dark
        ' day. For the run above, EDate stops at 15 and ends at 14.
        Do While (Get_Lunar_Session(Julian_Date(EDate)) = -3)
            EDate = DateAdd("d", 1, EDate)
        Loop
        'decrement the date to its final day and print that date
        EDate = DateAdd("d", -1, EDate)
        GUI_DarkCycle.Text = FormatDateTime(SDate, DateFormat.ShortDate) & " - " & FormatDateTime(EDate, DateFormat.ShortDate)
    End Sub

    Sub Annual_Dark_Cycle()
        'sets the forms start date to Session_Date so that the Dark Cycle buttonm will start lookng at any month in the year
        '    then calculates each month and lists the results
        Dim I, outText, outFile, SDate
        outText = "Dark Cycle Dates" & vbNewLine & vbNewLine
        SDate = Session_Date
        For I = 1 To 12
            ' Dark_Cycle returns nothing and reports only through GUI_DarkCycle.Text, so the text
            ' must be read right after each call.
            Dark_Cycle(SDate)
            outText = outText + (GUI_DarkCycle.Text & vbNewLine)
            SDate = DateAdd(DateInterval.Month, 1, CDate(SDate))
        Next
        'do a recalc_all so that what is output to the text file is for the current month and site
        Recalc_All = True
        ' Each Get_Lunar_Session call above overwrote the shared moon values and Moon_Wndw, so the
        ' display has to be recomputed for the session date.
        Calculate_All()
        Try
            outFile = oFS.OpenTextFile(Session_Plan_Folder + "\Dark Cycle Dates" + ".txt", 2, 1)
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        Try
            outFile.write(outText)
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        outFile.close()
        MsgBox(outText + vbNewLine + "Also saved in Session Plan Folder")
    End Sub

    Public Function Get_Lunar_Session(ByVal JDate)

        'Returns -3 if lunar illumination is between NewMoon_Limit and FullMoon_Limit
        'calculates for next day since timespace limits are occuring then
        Get_Lunar_Rise_Set(JDate + 1)
        ' Next-day times are fractions of a day, and adding 1 puts them on the same scale as
        ' tonight's times, past midnight. A next-day rise at 0.1 becomes 1.1, which can be
        ' compared with Dark_End. The value -1 means no event and is not shifted.
        Dim Next_Lunar_Rise, Next_Lunar_Set, Next_Lunar_Illum
        Next_Lunar_Rise = Moon_Rise
        'in case rise does not occur on next day, add a full day to find
        If (Not (Next_Lunar_Rise = -1)) Then
            Next_Lunar_Rise = Next_Lunar_Rise + 1
        End If
        Next_Lunar_Set = Moon_Set
        If (Not (Next_Lunar_Set = -1)) Then
            Next_Lunar_Set = Next_Lunar_Set + 1
        End If
        Next_Lunar_Illum = Moon_Illum
        Dim Current_Lunar_Rise, Current_Lunar_Set, Current_Lunar_Illum
        'Calc main day values for rise and set and illumination
        Get_Lunar_Rise_Set(JDate)
        Current_Lunar_Rise = Moon_Rise
        Current_Lunar_Set = Moon_Set
        Current_Lunar_Illum = Moon_Illum
        Moon_Info = ""
        Moon_Time = -2
        Get_Solar_Session(JDate)
        ' The first test that matches wins. With Dark_Start at 0.85, a rise at 0.9 gives "Moon
        ' Rises Tonight" and sets Moon_Time to 0.9.
        If ((Current_Lunar_Rise > Dark_Start) And (Current_Lunar_Rise < 1.0)) Then
            Moon_Info = "Moon Rises Tonight"
            Moon_Time = Current_Lunar_Rise
            Moon_Wndw.Text = Graph_N(Dark_Start, Dark_End, Current_Lunar_Rise, -1, Dark_End, -1)
        ElseIf (((Next_Lunar_Rise >= 1.0) And (Next_Lunar_Rise < Dark_End))) Then
            Moon_Info = "Moon Rises Tomorrow"
            Moon_Time = Next_Lunar_Rise
            Moon_Wndw.Text = Graph_N(Dark_Start, Dark_End, Next_Lunar_Rise, -1, Dark_End, -1)
        ElseIf ((Current_Lunar_Set > Dark_Start) And (Current_Lunar_Set < 1.0)) Then
            Moon_Info = "Moon Sets Tonight"
            Moon_Time = Current_Lunar_Set
            Moon_Wndw.Text = Graph_N(Dark_Start, Dark_End, Dark_Start, -1, Current_Lunar_Set, -1)
        ElseIf ((Next_Lunar_Set >= 1.0) And (Next_Lunar_Set < Dark_End)) Then
            Moon_Info = "Moon Sets Tomorrow"
            Moon_Time = Next_Lunar_Set
            Moon_Wndw.Text = Graph_N(Dark_Start, Dark_End, Dark_Start, -1, Next_Lunar_Set, -1)
        ElseIf (((Current_Lunar_Illum < 0.33) And ((((Current_Lunar_Set > Current_Lunar_Rise) Or _
            (Current_Lunar_Rise = -1)) And (Current_Lunar_Set >= 0)) And (Current_Lunar_Set <= Dark_Start)) And _
            ((Next_Lunar_Rise >= Dark_End) Or (Next_Lunar_Rise = -1)))) Then
            ' This is the only branch that returns -3, which Dark_Cycle counts as a dark day. It
            ' needs illumination under 0.33, a set before dark and no rise before Dark_End.
            Moon_Info = "Moon Never Visible"
            Moon_Time = -3
            Moon_Wndw.Text = ""
        ElseIf (((Current_Lunar_Rise > Current_Lunar_Set) Or (Current_Lunar_Set = -1)) And _
            (Current_Lunar_Rise >= 0) And (Current_Lunar_Rise <= Dark_Start)) And _
            ((Next_Lunar_Set >= Dark_End) Or (Next_Lunar_Set = -1)) Then
            Moon_Info = "Moon Always Visible"
            Moon_Time = -2
            Moon_Wndw.Text = Graph_N(Dark_Start, Dark_End, Dark_Start, -1, Dark_End, -1)
        ElseIf (Current_Lunar_Set >= 0) Then
            Moon_Info = "Moon Sets Today"
            Moon_Time = Current_Lunar_Set
            Moon_Wndw.Text = ""
        ElseIf (Next_Lunar_Set >= 0) Then
            Moon_Info = "Moon Sets Tomorrow"
            Moon_Time = Next_Lunar_Set
            Moon_Wndw.Text = ""
        ElseIf (Current_Lunar_Rise >= 0) Then
            Moon_Info = "Moon Rises Today"
            Moon_Time = Current_Lunar_Rise
            Moon_Wndw.Text = ""
        ElseIf (Next_Lunar_Rise >= 0) Then
            Moon_Info = "Moon Rises Tomorrow"
            Moon_Time = Next_Lunar_Rise
            Moon_Wndw.Text = ""
        Else
            'clean up Never Rises and Never Sets messages
            If (Site_Latitude >= 0) Then
                ' In the north the Moon can never rise when its declination is below latitude
                ' minus 90. At latitude 70, a declination of -25 is below -20.
                If (Moon_DEC < (Site_Latitude - 90)) Then
                    Moon_Info = "Moon Always Below Horizon"
                    Moon_Time = -2
                    Moon_Wndw.Text = ""
                Else
                    Moon_Info = "Moon"
                    Moon_Time = -2
                    Moon_Wndw.Text = ""
                End If
            Else
                If (Moon_DEC > (Site_Latitude + 90)) Then
                    Moon_Info = "Moon Always Below Horizon"
                    Moon_Time = -2
                    Moon_Wndw.Text = ""
                Else
                    Moon_Info = "Moon"
                    Moon_Time = -2
                    Moon_Wndw.Text = ""
                End If
            End If
        End If

        ' If the illumination is equal on both days, the label reads "Waning".
        If (Next_Lunar_Illum > Current_Lunar_Illum) Then
            Moon_Info = "Waxing " + Moon_Info
        Else
            Moon_Info = "Waning " + Moon_Info
        End If
        Get_Lunar_Session = Moon_Time
    End Function

    Public Sub Get_Lunar_Rise_Set(ByVal JDate)

        Calc_Moon_Rise(JDate)
        Dim Temp_Lunar_Rise
        ' Calc_Moon_Set calls Get_Lunar_Data, which overwrites Moon_Rise, so the refined rise is
        ' saved here and restored after the set is computed.
        Temp_Lunar_Rise = Moon_Rise
        Calc_Moon_Set(JDate)
        Moon_Rise = Temp_Lunar_Rise

    End Sub

    Public Sub Calc_Moon_Rise(ByVal Jdate)

        Dim R_Date, X, I
        Dim Start_Date
        ' Subtracts the zone offset (Site_TimeZone plus DST hours) from the whole-day date and
        ' adds half a day. Tester below reverses the offset, so it works out to 0 at Start_Date.
        Start_Date = Int(Jdate) - ((Site_TimeZone + DST) / 24) + 0.5
        R_Date = Start_Date
        Get_Lunar_Data(R_Date)
        If (Moon_Rise = -1) Then GoTo Exit_Subroutine
        Dim Tester
        Tester = R_Date + ((Site_TimeZone + DST) / 24) + 0.5
        Tester = Tester - Int(Tester)
        ' The first estimate picks the starting hour. A rise estimate of 0.40 starts the samples
        ' at hour 9.
        X = Int(Moon_Rise * 24)
        For I = X To 24
            If ((Moon_Rise = -1) Or (Abs(Moon_Rise - Tester) < (1 / 24))) Then Exit For
            R_Date = Start_Date + (I / 24)
            Get_Lunar_Data(R_Date)
            Tester = R_Date + ((Site_TimeZone + DST) / 24) + 0.5
            Tester = Tester - Int(Tester)
        Next
Exit_Subroutine:
    End Sub

    Public Sub Calc_Moon_Set(ByVal Jdate)

        Dim R_Date, X, I
        Dim Start_Date
        Start_Date = Int(Jdate) - ((Site_TimeZone + DST) / 24) + 0.5
        Get_Lunar_Data(Start_Date)
        If (Moon_Set = -1) Then GoTo Exit_Subroutine
        X = Int(Moon_Set * 24)
        Dim Tester
        For I = X To 24
            R_Date = Start_Date + (I / 24)
            Get_Lunar_Data(R_Date)
            Tester = R_Date + ((Site_TimeZone + DST) / 24) + 0.5
            Tester = Tester - Int(Tester)
            ' Unlike Calc_Moon_Rise, this checks after each recompute. If no hour up to 24
            ' matches, the values from the last sample stay in place.
            If ((Moon_Set = -1) Or (Abs(Moon_Set - Tester) < (1 / 24))) Then Exit Sub
        Next
Exit_Subroutine:
    End Sub
#End Region

End Class
End Namespace
