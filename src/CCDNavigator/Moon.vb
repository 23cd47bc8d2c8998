' Computes the Moon's position, rise, set and illumination for the observatory and session date
' held on the application's forms. It also turns runs of moonless nights into dark-cycle date
' lists and iCalendar events. Get_Lunar_Data is the core: each call evaluates periodic-term series
' for one Julian date and overwrites the shared RA, DC, MoonRise, MoonSet, MoonTransit and Illum
' fields, which Calc_MoonRise and Calc_MoonSet then refine hour by hour. Get_Lunar_Session
' combines the session day and the next day into one code plus Info text. DarkCycle steps SessDate
' night by night through that code, and AnnualDarkCycle repeats DarkCycle per month, writes the
' results to files and puts SessDate back.
Namespace CCDNavigator
Public Class Moon
#Region "  DECLARATIONS  "

    ''' <summary>
    ''' RA is in hours (degrees divided by 15) and DC in degrees, both after the topocentric
    ''' correction. MoonRise, MoonSet and MoonTransit are fractions of a day; rise and set are -1
    ''' when the horizon equation has no solution. Illum runs from 0 to 1. Every Get_Lunar_Data
    ''' call, including those made by AZ and EL, overwrites all six fields.
    ''' </summary>
    Public Shared RA, DC, MoonRise, MoonSet, MoonTransit, Illum As Double
    ''' <summary>
    ''' "Waxing " or "Waning ", with the trailing space, set by Get_Lunar_Session and placed at the
    ''' front of Info.
    ''' </summary>
    Public Shared WaxWane As String
    ''' <summary>
    ''' Two-line text from Get_Lunar_Session: the phase and percent, then the chosen event with its
    ''' time when that time is positive.
    ''' </summary>
    Public Shared Info As String
    ''' <summary>
    ''' Same value Get_Lunar_Session returns: an event time as a day fraction (above 1 for
    ''' after-midnight events), or -2 or -3 as codes.
    ''' </summary>
    Public Shared RiseSetTime As Double
    ''' <summary>
    ''' DarkCycle only appends VEVENT blocks here. AnnualDarkCycle's reset to BEGIN:VCALENDAR must
    ''' therefore come before the first DarkCycle call, or events left from earlier runs stay in the
    ''' calendar.
    ''' </summary>
    Public Shared VcalFile As String


#End Region

#Region "  ALMANAC CALCULATIONS - Internal  "
    ''' <summary>
    ''' N_Months is untyped. With 0 the loop body never runs, and both files are still written, the
    ''' calendar holding only its BEGIN and END lines.
    ''' </summary>
    Public Shared Sub AnnualDarkCycle(N_Months)
        Dim Dark As String, I As Integer
        Dim SaveTwilAng As Integer, Counter As Integer
        Dim DarkEnd, FirstJanary2000, Start_JanMonth As Date, DiffDate As Double
        Dim fso, f As Object

        ' Saved here and put back before the files are written, so an early Exit Sub on a file
        ' error still leaves SessDate as it was.
        Start_JanMonth = My.Forms.Session.SessDate
        FirstJanary2000 = "1/1/2000 00:00"   'Start of calculations
        DarkEnd = FirstJanary2000
        ' Put back before each DarkCycle call, so every month starts from the user's twilight
        ' angle.
        SaveTwilAng = My.Forms.Observatory.TwilAng

        'Display wait screen
        My.Forms.WaitScreen.Show()
        My.Forms.WaitScreen.Text = "Working..."
        My.Forms.WaitScreen.Show()
        My.Forms.WaitScreen.PercentDone.Value = 0
        My.Forms.WaitScreen.AbortButton.Visible = False
        My.Forms.WaitScreen.Refresh()

        ' Backs SessDate out of any run of never-visible nights (code -3). The lunation search
        ' below then starts from a night on which the Moon can be seen.
        While Get_Lunar_Session() = -3 'not visible tonight
            My.Forms.Session.SessDate = DateAdd(DateInterval.Day, -1, My.Forms.Session.SessDate) 'move SessDate back 1 day
        End While

        ' Starting two months early keeps the first DarkEnd before SessDate. For SessDate
        ' 3/15/2000, Counter starts at 0 and DarkEnd moves through about 1/6, 2/5, 3/5 (15:47) and
        ' 4/4/2000 (04:31). The loop stops at 4/4, the first value after SessDate.
        Counter = DateDiff(DateInterval.Month, FirstJanary2000, My.Forms.Session.SessDate) - 2 'Month
        While DarkEnd < My.Forms.Session.SessDate 'Move DarkEnd forward until it is AFTER SessDate
            ' Offset in days from 1 Jan 2000. Each Counter step adds about 29.53 days, and the two
            ' quadratic terms change it by less than a millionth of a day for any Counter this
            ' code reaches. Counter 0 gives 5.597661 - 0.000739 = 5.596922 days.
            DiffDate = 5.597661 + 29.530588861 * Counter + 1.02026E-10 * Counter * Counter - 0.000739 - 2.35E-10 * Counter * Counter
            DarkEnd = DateAdd(DateInterval.Minute, 1440 * DiffDate, FirstJanary2000)
            Counter += 1 'Advance to next Month
        End While
        ' The first DarkCycle search starts from this lunation date, not from the user's session
        ' date.
        My.Forms.Session.SessDate = DarkEnd

        'create files
        fso = CreateObject("Scripting.FileSystemObject")

        Dark = ""
        VcalFile = "BEGIN:VCALENDAR" & vbCrLf
        For I = 1 To N_Months
            My.Forms.Observatory.TwilAng = SaveTwilAng
            ' Each line holds DarkCycle's date range. A tab and a warning are added when the
            ' twilight angle, read after the call, is above -18.
            Dark += DarkCycle() + IIf(My.Forms.Observatory.TwilAng > -18, vbTab & "(WARNING: Twilight Angle = " & My.Forms.Observatory.TwilAng.ToString & " degs)", "") + vbCrLf
            ' Moves SessDate to the next lunation for the next DarkCycle search; DarkCycle itself
            ' restores SessDate to the value set here.
            My.Forms.Session.SessDate = DateAdd(DateInterval.Day, 29.53, My.Forms.Session.SessDate)  'Advance SessDate 1 Month
            My.Forms.WaitScreen.PercentDone.Value = 100 * I / N_Months
            My.Forms.WaitScreen.Refresh()
            ' Lets the wait screen repaint and the message queue run during the long month loop.
            System.Windows.Forms.Application.DoEvents()
        Next
        VcalFile = VcalFile & "END:VCALENDAR" & vbCrLf
        My.Forms.Session.SessDate = Start_JanMonth
        My.Forms.WaitScreen.Close()

        Try
            ' Mode 2 opens the file for writing and replaces any earlier contents, and the third
            ' argument lets the file be created when it is absent. The name comes from the
            ' Sessions folder and the observatory name. On any failure a message is shown and the
            ' routine ends, so the .vcal file is not written either.
            f = fso.OpenTextFile(My.Forms.Main.Folder_Sessions & "\Dark Cycle @ " & My.Forms.Observatory.ObsName & ".txt", 2, 1) '2 = writing; Create = True
        Catch ex As Exception 'If error then
            MsgBox(ex.Message, vbOKOnly, "CCDNavigator")
            Exit Sub
        End Try

        Try
            f.write(Dark)
        Catch ex As Exception 'If error then
            MsgBox(ex.Message, vbOKOnly, "CCDNavigator")
            Exit Sub
        End Try

        f.close()

        Try
            f = fso.OpenTextFile(My.Forms.Main.Folder_Sessions & "\Dark Cycle @ " & My.Forms.Observatory.ObsName & ".vcal", 2, 1) '2 = writing; Create = True
        Catch ex As Exception 'If error then
            MsgBox(ex.Message, vbOKOnly, "CCDNavigator")
            Exit Sub
        End Try

        Try
            f.write(VcalFile)
        Catch ex As Exception 'If error then
            MsgBox(ex.Message, vbOKOnly, "CCDNavigator")
            Exit Sub
        End Try

        f.close()
        ' Added only to the text shown on screen; the saved .txt file was written before this
        ' line.
        Dark = Dark & vbCrLf & "Also saved in Sessions folder"

        My.Forms.ViewPlan.Launch("Annual Dark Cycle Dates", Dark)

    End Sub

    ''' <summary>
    ''' Finds the run of consecutive never-visible nights at the lunation date on or after SessDate
    ''' and returns its first and last nights. It also appends one VEVENT per night to VcalFile.
    ''' UseDST, TwilAng and SessDate are saved first and put back at the end, so the search leaves
    ''' them unchanged.
    ''' </summary>
    Public Shared Function DarkCycle() As String 'Returns the start and end dates of the next lunar dark phase
        Dim NowSession As Integer, StartMonth As Date, StartDark As Date, StopDark As Date
        Dim FirstJanary2000, EndDark As Date, LunarTerm As Double
        Dim SaveUseDST As Boolean, SaveTwilAng As Integer

        SaveUseDST = My.Forms.Observatory.UseDST
        SaveTwilAng = My.Forms.Observatory.TwilAng

        ' UseDST stays False for the whole search. The saved value, not the current one, decides
        ' the one-hour DTSTART shift below.
        My.Forms.Observatory.UseDST = False
        StopDark = My.Forms.Session.SessDate  'Restore session date later

        NowSession = 0
        FirstJanary2000 = "1/1/2000 00:00"   'Start of calculations
        EndDark = FirstJanary2000

        '-----------------------------------------
        '   LOOK FOR END OF PREVIOUS DARK PHASE
        '   Move "EndDark" date forward until it is AFTER "SessDate"
        '-----------------------------------------
        Dim Counter As Integer
        ' Same lunation stepping as AnnualDarkCycle, but the stop test is a DateDiff in days
        ' rather than a direct date comparison.
        Counter = DateDiff(DateInterval.Month, FirstJanary2000, My.Forms.Session.SessDate) - 2 'Month
        While DateDiff(DateInterval.Day, My.Forms.Session.SessDate, EndDark) < 0
            LunarTerm = 5.597661 + 29.530588861 * Counter + 1.02026E-10 * Counter * Counter - 0.000739 - 2.35E-10 * Counter * Counter
            EndDark = DateAdd(DateInterval.Minute, 1440 * LunarTerm, FirstJanary2000)
            Counter += 1 'Advance to next Month
        End While
        ' Drops the time of day, so later day steps land on whole dates.
        My.Forms.Session.SessDate = EndDark.Date

        '-----------------------------------------
        '   SETUP SESSION "SessDate" IN LUNAR DARK PHASE
        '-----------------------------------------
        While Get_Lunar_Session() = -3 'not visible tonight
            ' Walks back to the last visible night before the run that holds EndDark. If the
            ' EndDark night is itself visible, no step is taken.
            My.Forms.Session.SessDate = DateAdd(DateInterval.Day, -1, My.Forms.Session.SessDate) 'move SessDate back 1 day
        End While

        ' Example: if the EndDark night and the two before it return -3 and the night before those
        ' is visible, the walk stops there. One day forward is then the first of the three
        ' moonless nights.
        My.Forms.Session.SessDate = DateAdd(DateInterval.Day, 1, My.Forms.Session.SessDate) '1 day after "End of previous Dark Phase"
        StartDark = My.Forms.Session.SessDate

        '-----------------------------------------
        '   LOOK FOR START OF NEW DARK PHASE
        '   Assumes START of NEW Dark Phase is one day after SessDate
        '-----------------------------------------
        While Get_Lunar_Session() = -3 'not visible tonight
            ' One event per moonless night. It starts at that night's DarkStart and ends at
            ' DarkEnd on the next calendar day, both passed to Format.VcalDateTime as a
            ' day-fraction time.
            VcalFile = VcalFile + "BEGIN:VEVENT" & vbCrLf
            If My.Forms.Session.SessDate.IsDaylightSavingTime And SaveUseDST Then
                ' 1/24 adds one hour of day fraction when the night falls in daylight saving time
                ' and the saved UseDST was on.
                VcalFile += "DTSTART;VALUE=DATE:" + Format.VcalDateTime(My.Forms.Session.SessDate, My.Forms.Session.DarkStart + 1 / 24) + vbCrLf  'NOTE: Moon.vb works in DST unlike all other horizon sections
            Else
                VcalFile += "DTSTART;VALUE=DATE:" + Format.VcalDateTime(My.Forms.Session.SessDate, My.Forms.Session.DarkStart) + vbCrLf
            End If
            VcalFile = VcalFile & "SUMMARY:Dark @ " & My.Forms.Observatory.ObsName & vbCrLf
            ' Stamped with today's date and 0.5 as the time argument.
            VcalFile += "CREATED:" + Format.VcalDateTime(Today, 0.5) + vbCrLf
            VcalFile += "DTEND;VALUE=DATE:" + Format.VcalDateTime(DateAdd(DateInterval.Day, 1, My.Forms.Session.SessDate), My.Forms.Session.DarkEnd) + vbCrLf

            VcalFile = VcalFile & "END:VEVENT" & vbCrLf

            ' The loop stops at the first night that is not coded -3, so the run ends one day
            ' earlier.
            My.Forms.Session.SessDate = DateAdd(DateInterval.Day, 1, My.Forms.Session.SessDate) 'move session date forward
        End While
        ' Steps back onto the last moonless night, so StartMonth holds the end of the run.
        My.Forms.Session.SessDate = DateAdd(DateInterval.Day, -1, My.Forms.Session.SessDate) '1 day before "End of Dark Phase"

        StartMonth = My.Forms.Session.SessDate
        ' Example: a three-night run starting on StartDark returns StartDark and StartDark plus
        ' two days as short dates joined by " - ".
        DarkCycle = FormatDateTime(StartDark, DateFormat.ShortDate) & " - " & FormatDateTime(StartMonth, DateFormat.ShortDate)

        My.Forms.Observatory.UseDST = SaveUseDST
        My.Forms.Observatory.TwilAng = SaveTwilAng
        My.Forms.Session.SessDate = StopDark 'restore session
        ' The searches left the shared lunar fields and Info set for other nights. Calling again
        ' for the restored SessDate refreshes them.
        Get_Lunar_Session() 'to restore values

    End Function

    ''' <summary>
    ''' Returns a boxed Double. It is an event time in day fractions (0 to 1 tonight, 1 to 2 after
    ''' midnight), -3 when the Moon is never visible in the dark window, or -2 when it is always
    ''' visible or the fallback branches find nothing. Info, Illum, WaxWane and RiseSetTime are set
    ''' as side effects, so callers testing for -3 also refresh those fields.
    ''' </summary>
    Public Shared Function Get_Lunar_Session() As Object

        ' The next-day pass runs first. Its rise, set and illumination are copied into locals
        ' before the JDate pass at 184 overwrites the shared fields.
        Get_Lunar_Data(My.Forms.Session.JDate() + 1)
        Get_Lunar_Rise_Set(My.Forms.Session.JDate() + 1)

        Dim Rise1 As Object = MoonRise
        ' A next-day rise at 0.1 (02:24) becomes 1.1, on the same scale as DarkEnd. A value of -1
        ' stays -1 and fails every range test below.
        If Rise1 >= 0 And Rise1 < 1 Then Rise1 += 1

        ' MoonSet gets the same shift as Rise1, from [0,1) into [1,2); a MoonSet of -1 stays -1.
        Dim Set1 As Object = MoonSet
        If Set1 >= 0 And Set1 < 1 Then Set1 += 1

        ' Illum as left by the last position evaluated during the next-day rise and set search.
        Dim Ill1 As Object = Illum

        Get_Lunar_Rise_Set(My.Forms.Session.JDate)
        Dim Rise2 As Object = MoonRise
        Dim Set2 As Object = MoonSet
        Dim Ill2 As Object = Illum

        ' Rise2 and Set2 come from JDate and are tested on the evening scale (DarkStart to 1);
        ' Rise1 and Set1 come from JDate + 1 and are tested on the after-midnight scale (1 to
        ' DarkEnd). Events inside the dark window are tested before the never and always cases, so
        ' the branch order matters.
        If Rise2 > My.Forms.Session.DarkStart And Rise2 < 1 Then  'Rises tonight
            Info = " Rises Tonight"
            RiseSetTime = CDbl(Rise2)
            Illum = CDbl(Ill2)
        ElseIf Rise1 >= 1 And Rise1 < My.Forms.Session.DarkEnd Then  'Rises tomorrow
            Info = " Rises Tomorrow"
            RiseSetTime = CDbl(Rise1)
            Illum = CDbl(Ill1)
        ElseIf Set2 > My.Forms.Session.DarkStart And Set2 < 1 Then  'Sets tonight
            Info = " Sets Tonight"
            RiseSetTime = CDbl(Set2)
            Illum = CDbl(Ill2)
        ElseIf Set1 >= 1 And Set1 < My.Forms.Session.DarkEnd Then    'Sets tomorrow
            Info = " Sets Tomorrow"
            RiseSetTime = CDbl(Set1)
            Illum = CDbl(Ill1)

        ElseIf Ill2 < 0.33 And ((Set2 > Rise2 Or Rise2 = -1) And Set2 >= 0 And Set2 <= My.Forms.Session.DarkStart) And _
        (Rise1 >= My.Forms.Session.DarkEnd Or Rise1 = -1) Then  'Never visible tonight
            ' Example: DarkStart 0.875, Rise2 0.3, Set2 0.7, Set1 1.75, Rise1 1.35, DarkEnd 1.2
            ' and Ill2 0.2. No event falls inside the window, the Moon set before dark and rises
            ' after DarkEnd, so the result is -3. The same positions with Ill2 at 0.33 or more
            ' skip this branch.
            Info = " Never Visible"
            RiseSetTime = -3
            Illum = (Ill2 + Ill1) / 2
        ElseIf ((Rise2 > Set2 Or Set2 = -1) And Rise2 >= 0 And Rise2 <= My.Forms.Session.DarkStart) And _
        (Set1 >= My.Forms.Session.DarkEnd Or Set1 = -1) Then  'Always visible tonight
            ' The mirror case: the Moon rose before DarkStart with no later set that day, and it
            ' sets after DarkEnd or not at all. The result is -2.
            Info = " Always Visible"
            RiseSetTime = -2
            Illum = (Ill2 + Ill1) / 2
        ElseIf Set2 >= 0 Then
            ' Fallbacks when no event falls in the dark window and neither whole-night case holds.
            ' They are tried in the order set today, set tomorrow, rise today, rise tomorrow, and
            ' the time chosen may lie outside the dark window.
            Info = " Sets Today"
            RiseSetTime = CDbl(Set2)
            Illum = CDbl(Ill2)
        ElseIf Set1 >= 0 Then
            Info = " Sets Tomorrow"
            RiseSetTime = CDbl(Set1)
            Illum = CDbl(Ill1)
        ElseIf Rise2 >= 0 Then
            Info = " Rises Today"
            RiseSetTime = CDbl(Rise2)
            Illum = CDbl(Ill2)
        ElseIf Rise1 >= 0 Then  'Rises tomorrow
            Info = " Rises Tomorrow"
            RiseSetTime = CDbl(Rise1)
            Illum = CDbl(Ill1)
        Else
            ' Reached when no rise or set time is 0 or more on either day. DC is left from the
            ' JDate pass. At latitude 60, a DC below -30 keeps the Moon under the horizon all
            ' day. Both outcomes return -2; only Info differs.
            If My.Forms.Observatory.Latitude >= 0 Then
                If DC < My.Forms.Observatory.Latitude - 90 Then
                    Info = " Always Below Horizon"
                    RiseSetTime = -2
                    Illum = (Ill2 + Ill1) / 2
                Else
                    Info = ""
                    RiseSetTime = -2
                    Illum = (Ill2 + Ill1) / 2
                End If
            Else    'Southern hemisphere
                If DC > My.Forms.Observatory.Latitude + 90 Then
                    Info = " Always Below Horizon"
                    RiseSetTime = -2
                    Illum = (Ill2 + Ill1) / 2
                Else
                    Info = ""
                    RiseSetTime = -2
                    Illum = (Ill2 + Ill1) / 2
                End If
            End If

        End If

        ' Illumination rising from the session day to the next day counts as waxing; equal values
        ' count as waning.
        If Ill1 > Ill2 Then WaxWane = "Waxing " Else WaxWane = "Waning "
        ' Illum 0.42 shows as "(42%)". A RiseSetTime of -2, -3 or exactly 0 gets no " at" suffix,
        ' and a positive one is formatted with ToLTUT.
        Info = (WaxWane & "Moon (" & FormatNumber(100 * Illum, 0) & "%)" & vbCrLf & Info) + _
            IIf(RiseSetTime > 0, " at " & CDbl(RiseSetTime).ToLTUT, "")

        Return CDbl(RiseSetTime)  'CDbl for Boolean check elsewhere
    End Function

#End Region

#Region "  ALMANAC CALCULATIONS"
    ''' <summary>
    ''' Calc_MoonSet calls Get_Lunar_Data, which overwrites MoonRise. The rise from Calc_MoonRise is
    ''' therefore held in a local and written back after the set search, and this order must be
    ''' kept.
    ''' </summary>
    Private Shared Sub Get_Lunar_Rise_Set(ByVal JDate)
        Call Calc_MoonRise(JDate)
        Dim Rise As Object = MoonRise
        Call Calc_MoonSet(JDate)
        MoonRise = Rise
    End Sub

    ''' <summary>
    ''' Refines the rise time hour by hour. Each pass evaluates the position at an hour near the
    ''' last estimate. The search stops when the estimate lies within one hour of the time the
    ''' position was taken, when the Moon stops crossing the horizon, or when hour 24 is reached,
    ''' leaving the last estimate in MoonRise.
    ''' </summary>
    Private Shared Sub Calc_MoonRise(ByVal Jdate)
        Dim LT As Object, Init_LDate As Object, LDate As Object
        Dim StartLT As Object, Mod_LDate As Object

        ' Shifts the date by the zone plus DST hours, in days; a sum of -4 hours adds 4/24, about
        ' 0.1667 day.
        Init_LDate = Jdate - ((My.Forms.Observatory.Zone + DST(My.Forms.Session.SessDate)) / 24)
        LDate = Init_LDate
        Call Get_Lunar_Data(LDate) 'makes Moon RA & DC globals

        ' Leaves MoonRise at -1 for Get_Lunar_Session to read as no rise that day.
        If MoonRise = -1 Then Exit Sub 'always below horizon

        ' The 0.5 moves from noon-based Julian days to civil days. Keeping only the fraction gives
        ' the time of day at which the position was evaluated, comparable with MoonRise.
        Mod_LDate = LDate + 0.5 + ((My.Forms.Observatory.Zone + DST(My.Forms.Session.SessDate)) / 24) 'Ensures Local Date is local time
        Mod_LDate -= Int(Mod_LDate) 'Ensures only fractions-of-day, not hours, remain

        'Find start of rise period
        For StartLT = Int(MoonRise * 24) To 24 ' fractional rise in hours
            ' The test runs before each evaluation, so the first estimate is checked against the
            ' initial time before any hour is tried.
            If MoonRise = -1 Or Math.Abs(MoonRise - Mod_LDate) < 1 / 24 Then Exit Sub 'found approx rise or below horizon
            ' Example: a first estimate of 0.40 starts the loop at hour Int(9.6) = 9, so the
            ' position is taken at Init_LDate + 0.375 day.
            LDate = Init_LDate + StartLT / 24
            Call Get_Lunar_Data(LDate) 'makes Moon RA & DC globals

            Mod_LDate = LDate + ((My.Forms.Observatory.Zone + DST(My.Forms.Session.SessDate)) / 24) + 0.5 'Ensures Local Date is local time
            Mod_LDate -= Int(Mod_LDate) 'Ensures only fractions-of-day, not hours, remain
        Next
    End Sub

    ''' <summary>
    ''' Same hour-by-hour refinement as Calc_MoonRise, applied to MoonSet. Here the stop test runs
    ''' after each evaluation, so the initial estimate is never accepted without at least one
    ''' re-evaluation.
    ''' </summary>
    Private Shared Sub Calc_MoonSet(ByVal Jdate)
        Dim LT As Object, Init_LDate As Object, LDate As Object
        Dim StartLT As Object, Mod_LDate As Object

        Init_LDate = Jdate - ((My.Forms.Observatory.Zone + DST(My.Forms.Session.SessDate)) / 24)
        Call Get_Lunar_Data(Init_LDate) 'makes Moon RA & DC globals

        ' Leaves MoonSet at -1, which Get_Lunar_Session treats as no set that day.
        If MoonSet = -1 Then Exit Sub 'always below horizon Or above horizon

        'Find start of Set period
        For StartLT = Int(MoonSet * 24) To 24 ' fractional rise in hours
            LDate = Init_LDate + StartLT / 24
            Call Get_Lunar_Data(LDate) 'makes Moon RA & DC globals

            Mod_LDate = LDate + ((My.Forms.Observatory.Zone + DST(My.Forms.Session.SessDate)) / 24) + 0.5 'Ensures Local Date is local time
            Mod_LDate -= Int(Mod_LDate) 'Ensures only fractions-of-day, not hours, remain

            ' Stops when the set computed from this hour's position lies within 1/24 day of the
            ' hour itself.
            If MoonSet = -1 Or Math.Abs(MoonSet - Mod_LDate) < 1 / 24 Then Exit Sub 'found approx set
        Next

    End Sub

    ''' <summary>
    ''' Computes the Moon's ecliptic longitude, latitude and parallax from truncated periodic
    ''' series. It converts them to topocentric RA and DC, solves the horizon equation for transit,
    ''' rise and set, and derives illumination from a phase-angle series. Every output goes to a
    ''' shared field.
    ''' </summary>
    Private Shared Sub Get_Lunar_Data(ByVal LDate)   'calculates Moon RA & DC from LDate - makes Moon RA & DC globals
        Dim SunMA, SunLong, MoonArgLat, MoonAscNodeLong, MoonMA, MoonMeanDist, MoonNodeLong As Object
        Dim PlanetVarLong, MoonLat, MoonLatCorr, MoonParallax, MoonLmE, SunA, SideRhoSinPhiPrime, SideRhoCosPhiPrime As Object
        Dim MoonObl, DeltaRA, PhaseAngle, GeoLatU, Omega1, Omega2, TempY, TempX As Object

        ' Time in Julian centuries of 36525 days counted from JD 2415020.0. Every series below is
        ' a polynomial or periodic term in MT.
        Dim MT As Object = (LDate - 2415020.0) / 36525.0
        MoonMeanDist = Range(270.434164 + 481267.8831 * MT - 0.001133 * MT * MT + 0.0000019 * MT * MT * MT)
        SunMA = Range(358.475833 + 35999.0498 * MT - 0.00015 * MT * MT - 0.0000033 * MT * MT * MT)
        MoonMA = Range(296.104608 + 477198.8491 * MT + 0.009192 * MT * MT + 0.0000144 * MT * MT * MT)
        MoonArgLat = Range(350.737486 + 445267.1142 * MT - 0.001436 * MT * MT + 0.0000019 * MT * MT * MT)
        MoonAscNodeLong = Range(11.250889 + 483202.0251 * MT - 0.003211 * MT * MT - 0.0000003 * MT * MT * MT)
        MoonNodeLong = Range(259.183275 - 1934.142 * MT + 0.002078 * MT * MT + 0.0000022 * MT * MT * MT)

        ' The same small periodic term corrects four of the mean arguments before the long series
        ' use them.
        MoonMeanDist += 0.000233 * Math.Sin((51.2 + 20.2 * MT) * (Math.PI / 180)) 'Venus term
        SunMA -= 0.001778 * Math.Sin((51.2 + 20.2 * MT) * (Math.PI / 180))
        MoonMA += 0.000817 * Math.Sin((51.2 + 20.2 * MT) * (Math.PI / 180))
        MoonArgLat += 0.002011 * Math.Sin((51.2 + 20.2 * MT) * (Math.PI / 180))

        PlanetVarLong = 0.003964 * Math.Sin((346.56 + 132.87 * MT - 0.0091731 * MT * MT) * (Math.PI / 180)) 'other planets' term
        MoonMeanDist = MoonMeanDist + PlanetVarLong + 0.001964 * Math.Sin(MoonNodeLong * Math.PI / 180)
        MoonMA = MoonMA + PlanetVarLong + 0.002541 * Math.Sin(MoonNodeLong * Math.PI / 180)
        MoonArgLat = MoonArgLat + PlanetVarLong + 0.001964 * Math.Sin(MoonNodeLong * Math.PI / 180)
        MoonAscNodeLong = MoonAscNodeLong + PlanetVarLong - 0.024691 * Math.Sin(MoonNodeLong * Math.PI / 180)
        MoonAscNodeLong -= 0.004328 * Math.Sin((MoonNodeLong + 275.05 - 2.3 * MT) * Math.PI / 180)

        ' In the series below, terms whose argument contains SunMA once are scaled by MoonLmE, and
        ' terms containing twice SunMA by its square.
        MoonLmE = 1 - 0.002495 * MT - 0.00000752 * MT * MT 'non-dimentional E dependence on MT

        ' SunLong is used below as the ecliptic longitude in the RA and DC conversion, and
        ' MoonLatCorr as the ecliptic latitude.
        SunLong = MoonMeanDist + 6.28875 * Math.Sin(Math.PI / 180 * MoonMA)
        SunLong += 1.274018 * Math.Sin(Math.PI / 180 * (2 * MoonArgLat - MoonMA))
        SunLong += 0.658309 * Math.Sin(Math.PI / 180 * (2 * MoonArgLat))
        SunLong += 0.213616 * Math.Sin(Math.PI / 180 * (2 * MoonMA))
        SunLong -= 0.185596 * Math.Sin(Math.PI / 180 * SunMA) * MoonLmE
        SunLong -= 0.114336 * Math.Sin(Math.PI / 180 * 2 * MoonAscNodeLong)
        SunLong += 0.058793 * Math.Sin(Math.PI / 180 * (2 * MoonArgLat - 2 * MoonMA))
        SunLong += 0.057212 * Math.Sin(Math.PI / 180 * (2 * MoonArgLat - SunMA - MoonMA)) * MoonLmE
        SunLong += 0.05332 * Math.Sin(Math.PI / 180 * (2 * MoonArgLat + MoonMA))
        SunLong += 0.045874 * Math.Sin(Math.PI / 180 * (2 * MoonArgLat - SunMA)) * MoonLmE
        SunLong += 0.041024 * Math.Sin(Math.PI / 180 * (MoonMA - SunMA)) * MoonLmE
        SunLong -= 0.034718 * Math.Sin(Math.PI / 180 * MoonArgLat)
        SunLong -= 0.030465 * Math.Sin(Math.PI / 180 * (SunMA + MoonMA)) * MoonLmE
        SunLong += 0.015326 * Math.Sin(Math.PI / 180 * (2 * MoonArgLat - 2 * MoonAscNodeLong))
        SunLong -= 0.012528 * Math.Sin(Math.PI / 180 * (2 * MoonAscNodeLong + MoonMA))
        SunLong -= 0.01098 * Math.Sin(Math.PI / 180 * (2 * MoonAscNodeLong - MoonMA))
        SunLong += 0.010674 * Math.Sin(Math.PI / 180 * (4 * MoonArgLat - MoonMA))
        SunLong += 0.010034 * Math.Sin(Math.PI / 180 * (3 * MoonMA))
        SunLong += 0.008548 * Math.Sin(Math.PI / 180 * (4 * MoonArgLat - 2 * MoonMA))
        SunLong -= 0.00791 * Math.Sin(Math.PI / 180 * (SunMA - MoonMA + 2 * MoonArgLat)) * MoonLmE
        SunLong -= 0.006783 * Math.Sin(Math.PI / 180 * (2 * MoonArgLat + SunMA)) * MoonLmE
        SunLong += 0.005162 * Math.Sin(Math.PI / 180 * (MoonMA - MoonArgLat))
        SunLong += 0.005 * Math.Sin(Math.PI / 180 * (SunMA + MoonArgLat)) * MoonLmE
        SunLong += 0.004049 * Math.Sin(Math.PI / 180 * (MoonMA - SunMA + 2 * MoonArgLat)) * MoonLmE
        SunLong += 0.003996 * Math.Sin(Math.PI / 180 * (2 * MoonMA + 2 * MoonArgLat))
        SunLong += 0.003862 * Math.Sin(Math.PI / 180 * (4 * MoonArgLat))
        SunLong += 0.003665 * Math.Sin(Math.PI / 180 * (2 * MoonArgLat - 3 * MoonMA))
        SunLong += 0.002695 * Math.Sin(Math.PI / 180 * (2 * MoonMA - SunMA)) * MoonLmE
        SunLong += 0.002602 * Math.Sin(Math.PI / 180 * (MoonMA - 2 * MoonAscNodeLong - 2 * MoonArgLat))
        SunLong += 0.002396 * Math.Sin(Math.PI / 180 * (2 * MoonArgLat - SunMA - 2 * MoonMA)) * MoonLmE
        SunLong -= 0.002349 * Math.Sin(Math.PI / 180 * (MoonMA + MoonArgLat))
        SunLong += 0.002249 * Math.Sin(Math.PI / 180 * (2 * MoonArgLat - 2 * SunMA)) * MoonLmE * MoonLmE
        SunLong -= 0.002125 * Math.Sin(Math.PI / 180 * (2 * MoonMA + SunMA)) * MoonLmE
        SunLong -= 0.002079 * Math.Sin(Math.PI / 180 * (2 * SunMA)) * MoonLmE * MoonLmE
        SunLong += 0.002059 * Math.Sin(Math.PI / 180 * (2 * MoonArgLat - MoonMA - 2 * SunMA)) * MoonLmE * MoonLmE
        SunLong -= 0.001773 * Math.Sin(Math.PI / 180 * (MoonMA + 2 * MoonArgLat - 2 * MoonAscNodeLong))
        SunLong -= 0.001595 * Math.Sin(Math.PI / 180 * (2 * MoonAscNodeLong + 2 * MoonArgLat))
        SunLong += 0.00122 * Math.Sin(Math.PI / 180 * (4 * MoonArgLat - SunMA - MoonMA)) * MoonLmE
        SunLong -= 0.00111 * Math.Sin(Math.PI / 180 * (2 * MoonMA + 2 * MoonAscNodeLong))
        SunLong += 0.000892 * Math.Sin(Math.PI / 180 * (MoonMA - 3 * MoonArgLat))
        SunLong -= 0.000811 * Math.Sin(Math.PI / 180 * (SunMA + MoonMA + 2 * MoonArgLat)) * MoonLmE
        SunLong += 0.000761 * Math.Sin(Math.PI / 180 * (4 * MoonArgLat - SunMA - 2 * MoonMA)) * MoonLmE
        SunLong += 0.000717 * Math.Sin(Math.PI / 180 * (MoonMA - 2 * SunMA)) * MoonLmE * MoonLmE
        SunLong += 0.000704 * Math.Sin(Math.PI / 180 * (MoonMA - 2 * SunMA - 2 * MoonArgLat)) * MoonLmE * MoonLmE
        SunLong += 0.000693 * Math.Sin(Math.PI / 180 * (SunMA - 2 * MoonMA + 2 * MoonArgLat)) * MoonLmE
        SunLong += 0.000598 * Math.Sin(Math.PI / 180 * (2 * MoonArgLat - SunMA - 2 * MoonAscNodeLong)) * MoonLmE
        SunLong += 0.00055 * Math.Sin(Math.PI / 180 * (MoonMA + 4 * MoonArgLat))
        SunLong += 0.000538 * Math.Sin(Math.PI / 180 * (4 * MoonMA))
        SunLong += 0.000521 * Math.Sin(Math.PI / 180 * (4 * MoonArgLat - SunMA)) * MoonLmE
        SunLong += 0.000486 * Math.Sin(Math.PI / 180 * (2 * MoonMA - MoonArgLat))

        MoonLat = 5.128189 * Math.Sin(Math.PI / 180 * MoonAscNodeLong)
        MoonLat += 0.280606 * Math.Sin(Math.PI / 180 * (MoonMA + MoonAscNodeLong))
        MoonLat += 0.277693 * Math.Sin(Math.PI / 180 * (MoonMA - MoonAscNodeLong))
        MoonLat += 0.173238 * Math.Sin(Math.PI / 180 * (2 * MoonArgLat - MoonAscNodeLong))
        MoonLat += 0.055413 * Math.Sin(Math.PI / 180 * (2 * MoonArgLat + MoonAscNodeLong - MoonMA))
        MoonLat += 0.046272 * Math.Sin(Math.PI / 180 * (2 * MoonArgLat - MoonAscNodeLong - MoonMA))
        MoonLat += 0.032573 * Math.Sin(Math.PI / 180 * (2 * MoonArgLat + MoonAscNodeLong))
        MoonLat += 0.017198 * Math.Sin(Math.PI / 180 * (2 * MoonMA + MoonAscNodeLong))
        MoonLat += 0.009267 * Math.Sin(Math.PI / 180 * (2 * MoonArgLat + MoonMA - MoonAscNodeLong))
        MoonLat += 0.008823 * Math.Sin(Math.PI / 180 * (2 * MoonMA - MoonAscNodeLong))
        MoonLat += 0.008247 * Math.Sin(Math.PI / 180 * (2 * MoonArgLat - SunMA - MoonAscNodeLong)) * MoonLmE
        MoonLat += 0.004323 * Math.Sin(Math.PI / 180 * (2 * MoonArgLat - MoonAscNodeLong - 2 * MoonMA))
        MoonLat += 0.0042 * Math.Sin(Math.PI / 180 * (2 * MoonArgLat + MoonAscNodeLong + MoonMA))
        MoonLat += 0.003372 * Math.Sin(Math.PI / 180 * (MoonAscNodeLong - SunMA - 2 * MoonArgLat)) * MoonLmE
        MoonLat += 0.002472 * Math.Sin(Math.PI / 180 * (2 * MoonArgLat + MoonAscNodeLong - SunMA - MoonMA)) * MoonLmE
        MoonLat += 0.002222 * Math.Sin(Math.PI / 180 * (2 * MoonArgLat + MoonAscNodeLong - SunMA)) * MoonLmE
        MoonLat += 0.002072 * Math.Sin(Math.PI / 180 * (2 * MoonArgLat - MoonAscNodeLong - SunMA - MoonMA)) * MoonLmE
        MoonLat += 0.001877 * Math.Sin(Math.PI / 180 * (MoonAscNodeLong - SunMA + MoonMA)) * MoonLmE
        MoonLat += 0.001828 * Math.Sin(Math.PI / 180 * (4 * MoonArgLat - MoonAscNodeLong - MoonMA))
        MoonLat -= 0.001803 * Math.Sin(Math.PI / 180 * (MoonAscNodeLong + SunMA)) * MoonLmE
        MoonLat -= 0.00175 * Math.Sin(Math.PI / 180 * (3 * MoonAscNodeLong))
        MoonLat += 0.00157 * Math.Sin(Math.PI / 180 * (MoonMA - SunMA - MoonAscNodeLong)) * MoonLmE
        MoonLat -= 0.001487 * Math.Sin(Math.PI / 180 * (MoonAscNodeLong + MoonArgLat))
        MoonLat -= 0.001481 * Math.Sin(Math.PI / 180 * (MoonAscNodeLong + SunMA + MoonMA)) * MoonLmE
        MoonLat += 0.001417 * Math.Sin(Math.PI / 180 * (MoonAscNodeLong - SunMA - MoonMA)) * MoonLmE
        MoonLat += 0.00135 * Math.Sin(Math.PI / 180 * (MoonAscNodeLong - SunMA)) * MoonLmE
        MoonLat += 0.00133 * Math.Sin(Math.PI / 180 * (MoonAscNodeLong - MoonArgLat))
        MoonLat += 0.001106 * Math.Sin(Math.PI / 180 * (MoonAscNodeLong + 3 * MoonMA))
        MoonLat += 0.00102 * Math.Sin(Math.PI / 180 * (4 * MoonArgLat - MoonAscNodeLong))
        MoonLat += 0.000833 * Math.Sin(Math.PI / 180 * (MoonAscNodeLong + 4 * MoonArgLat - MoonMA))
        MoonLat += 0.000781 * Math.Sin(Math.PI / 180 * (MoonMA - 3 * MoonAscNodeLong))
        MoonLat += 0.00067 * Math.Sin(Math.PI / 180 * (MoonAscNodeLong + 4 * MoonArgLat - 2 * MoonMA))
        MoonLat += 0.000606 * Math.Sin(Math.PI / 180 * (2 * MoonArgLat - 3 * MoonAscNodeLong))
        MoonLat += 0.000597 * Math.Sin(Math.PI / 180 * (2 * MoonArgLat + 2 * MoonMA - MoonAscNodeLong))
        MoonLat += 0.000492 * Math.Sin(Math.PI / 180 * (2 * MoonArgLat + MoonMA - SunMA - MoonAscNodeLong)) * MoonLmE
        MoonLat += 0.00045 * Math.Sin(Math.PI / 180 * (2 * MoonMA - MoonAscNodeLong - 2 * MoonArgLat))
        MoonLat += 0.000439 * Math.Sin(Math.PI / 180 * (3 * MoonMA - MoonAscNodeLong))
        MoonLat += 0.000423 * Math.Sin(Math.PI / 180 * (MoonAscNodeLong + 2 * MoonArgLat + 2 * MoonMA))
        MoonLat += 0.000422 * Math.Sin(Math.PI / 180 * (2 * MoonArgLat - MoonAscNodeLong - 3 * MoonMA))
        MoonLat -= 0.000367 * Math.Sin(Math.PI / 180 * (SunMA + MoonAscNodeLong + 2 * MoonArgLat - MoonMA)) * MoonLmE
        MoonLat -= 0.000353 * Math.Sin(Math.PI / 180 * (SunMA + MoonAscNodeLong + 2 * MoonArgLat)) * MoonLmE
        MoonLat += 0.000331 * Math.Sin(Math.PI / 180 * (MoonAscNodeLong + 4 * MoonArgLat))
        MoonLat += 0.000317 * Math.Sin(Math.PI / 180 * (2 * MoonArgLat + MoonAscNodeLong - SunMA + MoonMA)) * MoonLmE
        MoonLat += 0.000306 * Math.Sin(Math.PI / 180 * (2 * MoonArgLat - 2 * SunMA - MoonAscNodeLong)) * MoonLmE * MoonLmE
        MoonLat -= 0.000283 * Math.Sin(Math.PI / 180 * (MoonMA + 3 * MoonAscNodeLong))

        ' The latitude sum is scaled by 1 - Omega1 - Omega2, a change below 0.06 percent.
        Omega1 = 0.0004664 * Math.Cos(Math.PI / 180 * MoonNodeLong)
        Omega2 = 0.0000754 * Math.Cos(Math.PI / 180 * (MoonNodeLong + 275.05 - 2.3 * MT))
        MoonLatCorr = MoonLat * (1 - Omega1 - Omega2)

        ' The parallax sum is in degrees and enters the topocentric step only through its sine.
        MoonParallax = 0.950724
        MoonParallax += 0.051818 * Math.Cos(Math.PI / 180 * MoonMA)
        MoonParallax += 0.009531 * Math.Cos(Math.PI / 180 * (2 * MoonArgLat - MoonMA))
        MoonParallax += 0.007843 * Math.Cos(Math.PI / 180 * 2 * MoonArgLat)
        MoonParallax += 0.002824 * Math.Cos(Math.PI / 180 * 2 * MoonMA)
        MoonParallax += 0.000857 * Math.Cos(Math.PI / 180 * (2 * MoonArgLat + MoonMA))
        MoonParallax += 0.000533 * Math.Cos(Math.PI / 180 * (2 * MoonArgLat - SunMA)) * MoonLmE
        MoonParallax += 0.000401 * Math.Cos(Math.PI / 180 * (2 * MoonArgLat - SunMA - MoonMA)) * MoonLmE
        MoonParallax += 0.00032 * Math.Cos(Math.PI / 180 * (MoonMA - SunMA)) * MoonLmE
        MoonParallax -= 0.000271 * Math.Cos(Math.PI / 180 * MoonArgLat)
        MoonParallax -= 0.000264 * Math.Cos(Math.PI / 180 * (SunMA + MoonMA)) * MoonLmE
        MoonParallax -= 0.000198 * Math.Cos(Math.PI / 180 * (2 * MoonAscNodeLong - MoonMA))
        MoonParallax += 0.000173 * Math.Cos(Math.PI / 180 * (3 * MoonMA))
        MoonParallax += 0.000167 * Math.Cos(Math.PI / 180 * (4 * MoonArgLat - MoonMA))
        MoonParallax -= 0.000111 * Math.Cos(Math.PI / 180 * SunMA) * MoonLmE
        MoonParallax += 0.000103 * Math.Cos(Math.PI / 180 * (4 * MoonArgLat - 2 * MoonMA))
        MoonParallax -= 0.000084 * Math.Cos(Math.PI / 180 * (2 * MoonMA - 2 * MoonArgLat))
        MoonParallax -= 0.000083 * Math.Cos(Math.PI / 180 * (2 * MoonArgLat + SunMA)) * MoonLmE
        MoonParallax += 0.000079 * Math.Cos(Math.PI / 180 * (2 * MoonArgLat + 2 * MoonMA))
        MoonParallax += 0.000072 * Math.Cos(Math.PI / 180 * (4 * MoonArgLat))
        MoonParallax += 0.000064 * Math.Cos(Math.PI / 180 * (2 * MoonArgLat - SunMA + MoonMA)) * MoonLmE
        MoonParallax -= 0.000063 * Math.Cos(Math.PI / 180 * (2 * MoonArgLat + SunMA - MoonMA)) * MoonLmE
        MoonParallax += 0.000041 * Math.Cos(Math.PI / 180 * (SunMA + MoonArgLat)) * MoonLmE
        MoonParallax += 0.000035 * Math.Cos(Math.PI / 180 * (2 * MoonMA - SunMA)) * MoonLmE
        MoonParallax -= 0.000033 * Math.Cos(Math.PI / 180 * (3 * MoonMA - 2 * MoonArgLat))
        MoonParallax -= 0.00003 * Math.Cos(Math.PI / 180 * (MoonMA + MoonArgLat))
        MoonParallax -= 0.000029 * Math.Cos(Math.PI / 180 * (2 * MoonAscNodeLong - 2 * MoonArgLat))
        MoonParallax -= 0.000029 * Math.Cos(Math.PI / 180 * (2 * MoonMA + SunMA)) * MoonLmE
        MoonParallax += 0.000026 * Math.Cos(Math.PI / 180 * (2 * MoonArgLat - 2 * SunMA)) * MoonLmE * MoonLmE
        MoonParallax -= 0.000023 * Math.Cos(Math.PI / 180 * (2 * MoonAscNodeLong - 2 * MoonArgLat + MoonMA))
        MoonParallax += 0.000019 * Math.Cos(Math.PI / 180 * (4 * MoonArgLat - SunMA - MoonMA)) * MoonLmE

        ' The obliquity is held constant rather than varying with MT.
        MoonObl = 23.4392911

        'Convert
        '   ecliptic coordinates -->  celestial coordinates in RA/DEC
        TempY = Math.Sin(SunLong * Math.PI / 180) * Math.Cos(MoonObl * Math.PI / 180) - Math.Tan(MoonLatCorr * Math.PI / 180) * Math.Sin(MoonObl * Math.PI / 180)
        TempX = Math.Cos(SunLong * Math.PI / 180)
        ' Atan2 keeps the right quadrant. 57.2957... converts radians to degrees, and dividing by
        ' 15 turns degrees into hours.
        RA = Range(57.29577951308232 * Atan2(TempY, TempX)) / 15
        DC = 57.29577951308232 * Math.Asin(Math.Sin(MoonLatCorr * Math.PI / 180) * Math.Cos(MoonObl * Math.PI / 180) + Math.Cos(MoonLatCorr * Math.PI / 180) * Math.Sin(MoonObl * Math.PI / 180) * Math.Sin(SunLong * Math.PI / 180))

        ' SunA holds the local hour angle in degrees here and is reused for the rise and set
        ' half-arc at 518.
        SunA = Range(360 * GST(LDate) + My.Forms.Observatory.Longitude - 15 * RA)  'Sid time is local not Greenwich

        'Topocentric correction
        GeoLatU = Math.Atan(0.99664719 * Math.Tan(My.Forms.Observatory.Latitude * Math.PI / 180))
        ' Observer position terms that combine latitude and site altitude for the parallax shift.
        SideRhoSinPhiPrime = 0.99664719 * Math.Sin(GeoLatU) + My.Forms.Observatory.Altitude * 0.3148 * Math.Sin(My.Forms.Observatory.Latitude * Math.PI / 180) / 6378140.0
        SideRhoCosPhiPrime = Math.Cos(GeoLatU) + My.Forms.Observatory.Altitude * 0.3148 * Math.Cos(My.Forms.Observatory.Latitude * Math.PI / 180) / 6378140.0
        ' DeltaRA and the new DC shift the geocentric position to the observer's site. Both use
        ' the geocentric DC, so this line must run before 504 replaces it.
        DeltaRA = 57.29577951308232 * Atan2(-SideRhoCosPhiPrime * Math.Sin(MoonParallax * Math.PI / 180) * Math.Sin(SunA * Math.PI / 180), Math.Cos(DC * Math.PI / 180) - SideRhoCosPhiPrime * Math.Sin(MoonParallax * Math.PI / 180) * Math.Cos(SunA * Math.PI / 180))
        RA += DeltaRA / 15
        DC = 57.29577951308232 * Atan2((Math.Sin(DC * Math.PI / 180) - SideRhoSinPhiPrime * Math.Sin(MoonParallax * Math.PI / 180)) * Math.Cos(DeltaRA * Math.PI / 180), Math.Cos(DC * Math.PI / 180) - SideRhoCosPhiPrime * Math.Sin(MoonParallax * Math.PI / 180) * Math.Cos(SunA * Math.PI / 180))

        ' Transit in degrees, from the corrected RA plus zone and DST hours, less longitude and
        ' sidereal time at the day's Int(LDate) + 0.5. It is divided by 360 into a day fraction in
        ' every branch below.
        MoonTransit = Range(15 * (RA + My.Forms.Observatory.Zone + DST(My.Forms.Session.SessDate)) - My.Forms.Observatory.Longitude - 360 * GST(Int(LDate) + 0.5))
        ' TempY / TempX is the cosine of the hour angle at rise and set, with -0.00218 as the
        ' altitude term.
        TempY = -0.00218 - Math.Sin(My.Forms.Observatory.Latitude * Math.PI / 180) * Math.Sin(DC * Math.PI / 180)
        TempX = Math.Cos(My.Forms.Observatory.Latitude * Math.PI / 180) * Math.Cos(DC * Math.PI / 180)
        ' A zero TempX would divide by zero, and a ratio beyond ±1 has no arccosine. Either way
        ' the Moon does not cross the horizon, and both rise and set become the -1 that callers
        ' test for.
        If TempX = 0 Then 'above or below horizon
            MoonRise = -1
            MoonSet = -1
            MoonTransit = MoonTransit / 360
        ElseIf Math.Abs(TempY / TempX) > 1 Then 'above or below horizon
            MoonRise = -1
            MoonSet = -1
            MoonTransit = MoonTransit / 360
        Else
            SunA = 57.29577951308232 * Math.Acos(TempY / TempX)
            ' Rise and set are transit minus and plus the half-arc. With transit 180 and a
            ' half-arc of 90 they are 90 and 270 degrees, 0.25 and 0.75 day when Range leaves them
            ' unchanged.
            MoonRise = Range(MoonTransit - SunA) / 360
            MoonSet = Range(MoonTransit + SunA) / 360
            MoonTransit = MoonTransit / 360
        End If

        ' Converted to radians in place; after this line these three locals no longer hold
        ' degrees.
        MoonArgLat = MoonArgLat * Math.PI / 180
        SunMA = SunMA * Math.PI / 180
        MoonMA = MoonMA * Math.PI / 180
        PhaseAngle = 180 - MoonArgLat * 180 / Math.PI - 6.289 * Math.Sin(MoonMA) 'phase angle
        PhaseAngle += 2.1 * Math.Sin(SunMA)
        PhaseAngle -= 1.274 * Math.Sin(2 * MoonArgLat - MoonMA)
        PhaseAngle -= 0.658 * Math.Sin(2 * MoonArgLat)
        PhaseAngle -= 0.214 * Math.Sin(2 * MoonMA)
        PhaseAngle -= 0.112 * Math.Sin(MoonArgLat)

        ' Phase angle 180 gives 0, 90 gives 0.5 and 0 gives 1, so Illum is a 0 to 1 fraction that
        ' Get_Lunar_Session scales to a percent.
        Illum = (1 + Math.Cos(PhaseAngle * Math.PI / 180)) / 2 '% Illuminated
    End Sub

    ''' <summary>
    ''' Returns the Moon's azimuth in degrees at day fraction LT of the session day, and overwrites
    ''' the shared lunar fields on the way.
    ''' </summary>
    Public Shared Function AZ(ByVal LT) As Double
        ' An after-midnight time such as 1.25 becomes 0.25 on this scale.
        LT = IIf(LT > 1, LT - 1, LT)
        Dim HourAngle As Double, Declin As Double, RightAsc As Double, Temp(2) As Object
        ' The position is taken at Int(JDate) + LT, with no zone or DST shift.
        Call Get_Lunar_Data(Int(My.Forms.Session.JDate) + LT)
        ' Precess returns an array, and elements 0 and 1 are used as right ascension and
        ' declination.
        Temp = Precess(My.Forms.Session.SessDate, RA, DC)
        RightAsc = Temp(0)
        Declin = Temp(1)

        ' Hour angle in degrees from sidereal time at the zone- and DST-shifted instant, plus
        ' longitude, less 15 times a right ascension in hours.
        HourAngle = Range(360 * GST(Int(My.Forms.Session.JDate) + LT - My.Forms.Observatory.Zone / 24 - DST(My.Forms.Session.SessDate) / 24) + My.Forms.Observatory.Longitude - 15 * RightAsc)  'Sid time is local not Greenwich

        'Convert RA&DEC to AZ&EL
        AZ = 57.29577951308232 * Atan2(Math.Sin(HourAngle * Math.PI / 180), Math.Cos(HourAngle * Math.PI / 180) * Math.Sin(My.Forms.Observatory.Latitude * Math.PI / 180) - Math.Tan(Declin * Math.PI / 180) * Math.Cos(My.Forms.Observatory.Latitude * Math.PI / 180))
    End Function

    ''' <summary>
    ''' Returns the Moon's elevation in degrees, from -90 to 90, at session time LT.
    ''' </summary>
    Public Shared Function EL(ByVal LT As Double) As Double
        Dim LDate As Object
        ' Overwrites the shared lunar globals. An LT above 1 is a time after midnight, on the
        ' session's next day.
        Dim HourAngle As Double, Declin As Double, RightAsc As Double, Temp(2) As Object
        ' LT days are added as minutes: LT 1.25 is 1800 minutes after SessDate, 06:00 the next day
        ' when SessDate holds midnight.
        LDate = JD(DateAdd(DateInterval.Minute, 1440 * LT, My.Forms.Session.SessDate))
        Call Get_Lunar_Data(LDate) 'get moon position
        Temp = Precess(My.Forms.Session.SessDate, RA, DC)
        RightAsc = Temp(0)
        Declin = Temp(1)

        'Calc: moon position at any time LT also (messes up global data)
        HourAngle = Range(360 * GST(My.Forms.Session.JDate + CDbl(LT) - My.Forms.Observatory.Zone / 24 - DST(My.Forms.Session.SessDate) / 24) + My.Forms.Observatory.Longitude - 15 * RightAsc)  'Sid time is local not Greenwich

        'Convert RA&DEC to AZ&EL
        EL = 57.29577951308232 * Math.Asin(Math.Sin(My.Forms.Observatory.Latitude * Math.PI / 180) * Math.Sin(Declin * Math.PI / 180) + Math.Cos(My.Forms.Observatory.Latitude * Math.PI / 180) * Math.Cos(Declin * Math.PI / 180) * Math.Cos(HourAngle * Math.PI / 180))
    End Function
#End Region

End Class
End Namespace
