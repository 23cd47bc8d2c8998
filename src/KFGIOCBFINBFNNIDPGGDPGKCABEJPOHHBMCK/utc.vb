' Turns a number into clock- or angle-style text built from whole units, minutes and seconds. DMS,
' DM, HMS, HM and HHS take a fraction of a day, wrap it into [0, 1) and scale it to hours before
' splitting it; MS, M, S and HR take a value already in whole units and put its sign in a prefix
' instead. Each splitting function first calls a Boolean check with its own number and does the
' split only when that check returns False. Every separator, suffix and sign text comes from a
' numbered string table, and HHRM and SdmsWithSign reuse HR.
Imports SyD.Shareware.Registration.Reg
Imports SyD.Shareware.Registration
Imports System.Windows.Forms
Imports KLIIKBGKPGLIIJAKDBMKHLJFJKAJDKPOIPCM
Namespace KFGIOCBFINBFNNIDPGGDPGKCABEJPOHHBMCK

Module Utc


    ''' <summary>
    ''' Formats a day fraction through HMS. When the DisplayUT setting is on, it first shifts the
    ''' value by the zone offset plus the DST amount for the session date and adds a table suffix.
    ''' </summary>
    Function DMS(ByVal a As Double) As String
        If (IBLLKIHNCJLCGAEGGLINGMNPLOPKKKIGALGM.MNBCOJMJNEAJAEMKOEPADAKCDPHAHABBKAGL.EOBGLAPLBDLLEKIAICNKFCEGLEJDFHDHGEEH.ACGLFKEJJPPJHEJMDHPJMCAJCPEDABFKJIMJ().DisplayUT) Then
            ' Zone and DST are in hours, so dividing by 24 turns them into a day fraction. For
            ' example, Zone 5 and DST 1 subtract 0.25. A result below zero is wrapped back into
            ' range by HMS.
            a = a - (IBLLKIHNCJLCGAEGGLINGMNPLOPKKKIGALGM.MNBCOJMJNEAJAEMKOEPADAKCDPHAHABBKAGL.EOBGLAPLBDLLEKIAICNKFCEGLEJDFHDHGEEH.ACGLFKEJJPPJHEJMDHPJMCAJCPEDABFKJIMJ().Zone + CCDNavigator.Utils.DST(IBLLKIHNCJLCGAEGGLINGMNPLOPKKKIGALGM.MNBCOJMJNEAJAEMKOEPADAKCDPHAHABBKAGL.EOBGLAPLBDLLEKIAICNKFCEGLEJDFHDHGEEH.EHNBFFLGLBMGCCEMAAFHDIGGMNPGICGOIABK().SessDate)) / 24.0#
            Return HMS(a) & FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71508)
        Else
            Return HMS(a)
        End If
    End Function
    ''' <summary>
    ''' Writes a day fraction as whole hours and whole minutes, each followed by a label from the
    ''' table. Truncation means seconds are dropped, not rounded.
    ''' </summary>
    Function DM(ByVal a As Double) As String
        Dim d, mins
        If Not FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.AGHDCHPLKPOCLMKAKGNBONMCIIENDLLDGPFA(284) Then


            ' These loops move the value by whole days into [0, 1), so -0.25 becomes 0.75, which
            ' gives 18 hours and 0 minutes. The time each loop takes grows with the size of the
            ' input.
            Do While (a < 0.0#)
                a = a + 1
            Loop
            Do While (a >= 1.0#)
                a = a - 1
            Loop
            a = 24.0# * a

            d = Math.Floor(a)
            a = 60 * (a - d)
            mins = Math.Floor(a)
        End If

        ' IIf evaluates both branches, so both table entries are fetched on every call. The count
        ' being exactly 1 picks which label follows it.
        Return FormatNumber(d, 0) &
            IIf(d = 1, FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71550), FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71562)) &
            FormatNumber(mins, 0) &
            IIf(mins = 1, FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71576), FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71588))
    End Function
    ''' <summary>
    ''' Same wrap-and-split as DM, but gives a fixed-width hours-and-minutes text. Values under 10
    ''' get an extra table prefix, and the minutes always get a table separator before them.
    ''' </summary>
    Function HMS(ByVal a As Double) As String
        Dim d, mins
        If Not FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.AGHDCHPLKPOCLMKAKGNBONMCIIENDLLDGPFA(288) Then
            Do While (a < 0.0#)
                a = a + 1
            Loop
            Do While (a >= 1.0#)
                a = a - 1
            Loop
            a = 24.0# * a



            d = Math.Floor(a)
            a = 60 * (a - d)
            mins = Math.Floor(a)
        End If


        ' Because d comes from a value below 24 and is floored, FormatNumber with 0 decimals never
        ' rounds it up, so hours stay between 0 and 23.
        Return IIf(d < 10, FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71602) & FormatNumber(d, 0), FormatNumber(d, 0)) &
            IIf(mins < 10, FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71608) & FormatNumber(mins, 0), FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71616) & FormatNumber(mins, 0))

    End Function
    ''' <summary>
    ''' Extends HMS with whole seconds taken from what is left of the minute.
    ''' </summary>
    Function HM(ByVal a As Double) As String
        Dim d, mins

        If Not FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.AGHDCHPLKPOCLMKAKGNBONMCIIENDLLDGPFA(292) Then
            Do While (a < 0.0#)
                a = a + 1
            Loop
            Do While (a >= 1.0#)
                a = a - 1
            Loop
            a = 24.0# * a



            d = Math.Floor(a)
            a = 60 * (a - d)
            mins = Math.Floor(a)
        End If

        ' The leftover fraction of a minute times 600 gives tenths of a second. For example,
        ' 7.5125 hours gives d = 7, then 30.75 minutes gives mins = 30, then 450 tenths, so secs =
        ' 45.
        a = 600 * (a - mins)

        ' Seconds are cut to whole seconds, not rounded, so they never exceed 59 and never carry
        ' into the minutes.
        Dim secs As Object = Math.Floor(a / 10)


        Return IIf(d < 10, FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71636) & FormatNumber(d, 0), FormatNumber(d, 0)) &
            IIf(mins < 10, FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71642) & FormatNumber(mins, 0), FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71650) & FormatNumber(mins, 0)) &
            IIf(secs < 10, FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71656) & FormatNumber(secs, 0), FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71664) & FormatNumber(secs, 0))

    End Function

    ''' <summary>
    ''' Like HM, but it keeps tenths of a second and prints them with one decimal place.
    ''' </summary>
    Function HHS(ByVal a As Double) As String
        Dim d, mins
        If Not FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.AGHDCHPLKPOCLMKAKGNBONMCIIENDLLDGPFA(296) Then

            Do While (a < 0.0#)
                a = a + 1
            Loop
            Do While (a >= 1.0#)
                a = a - 1
            Loop
            a = 24.0# * a

            d = Math.Floor(a)
            a = 60 * (a - d)
            mins = Math.Floor(a)
        End If

        a = 600 * (a - mins)
        ' Flooring the tenths before dividing cuts seconds to the tenth below. For example, a
        ' minute fraction of 0.7585 gives 455.1, which becomes 455 and then 45.5 s. FormatNumber
        ' with 1 decimal therefore shows the value exactly.
        Dim secs As Object = Math.Floor(a) / 10
        Return IIf(d < 10, FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71670) & FormatNumber(d, 0), FormatNumber(d, 0)) &
            IIf(mins < 10, FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71676) & FormatNumber(mins, 0), FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71684) & FormatNumber(mins, 0)) &
            IIf(secs < 10, FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71690) & FormatNumber(secs, 1), FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71698) & FormatNumber(secs, 1))
    End Function


    ''' <summary>
    ''' Splits a signed value in whole units, with no wrapping and no scaling by 24, into units,
    ''' minutes and tenth-seconds, each followed by its own table suffix.
    ''' </summary>
    Function MS(ByVal a As Double) As String
        Dim d, mins, pre
        If Not FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.AGHDCHPLKPOCLMKAKGNBONMCIIENDLLDGPFA(300) Then
            ' The sign is taken before Abs, so -12.5125 gives the negative prefix with d = 12,
            ' mins = 30 and secs = 45.0. Zero takes the non-negative entry.
            pre = IIf(a < 0, FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71704), FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71712))
            a = Math.Abs(a)
            d = Math.Floor(a)
            a = 60 * (a - d)
            mins = Math.Floor(a)

            a = 600 * (a - mins)
        End If
        Dim secs As Object = Math.Floor(a) / 10
        ' Here d has no upper bound, so FormatNumber may add the regional digit grouping to large
        ' values.
        Return pre &
            IIf(d < 10, FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71720) & FormatNumber(d, 0) & FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71726), FormatNumber(d, 0) & FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71734)) &
            IIf(mins < 10, FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71742) & FormatNumber(mins, 0) & FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71748), FormatNumber(mins, 0) & FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71756)) &
            IIf(secs < 10, FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71764) & FormatNumber(secs, 1) & FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71770), FormatNumber(secs, 1) & FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71776))
    End Function
    ''' <summary>
    ''' Same steps and layout as MS, but it takes its sign, separator and suffix texts from
    ''' different table entries.
    ''' </summary>
    Function M(ByVal a As Double) As String
        Dim d, mins, pre

        If Not FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.AGHDCHPLKPOCLMKAKGNBONMCIIENDLLDGPFA(304) Then
            pre = IIf(a < 0, FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71784), FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71792))
            a = Math.Abs(a)
            d = Math.Floor(a)
            a = 60 * (a - d)
            mins = Math.Floor(a)

            a = 600 * (a - mins)
        End If
        Dim secs As Object = Math.Floor(a) / 10
        Return pre &
            IIf(d < 10, FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71800) & FormatNumber(d, 0) & FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71806), FormatNumber(d, 0) & FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71814)) &
            IIf(mins < 10, FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71822) & FormatNumber(mins, 0) & FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71828), FormatNumber(mins, 0) & FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71836)) &
            IIf(secs < 10, FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71844) & FormatNumber(secs, 1) & FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71850), FormatNumber(secs, 1) & FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71856))
    End Function
    ''' <summary>
    ''' Same split as MS, but a non-negative value gets an empty prefix, and the parts are joined by
    ''' table separators instead of being followed by suffixes.
    ''' </summary>
    Function S(ByVal a As Double) As String
        Dim d, mins, pre

        If Not FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.AGHDCHPLKPOCLMKAKGNBONMCIIENDLLDGPFA(308) Then
            pre = IIf(a < 0, FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71864), "")
            a = Math.Abs(a)
            d = Math.Floor(a)
            a = 60 * (a - d)
            mins = Math.Floor(a)

            a = 600 * (a - mins)
        End If
        Dim secs As Object = Math.Floor(a) / 10
        Return pre &
            IIf(d < 10, FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71870) & FormatNumber(d, 0), FormatNumber(d, 0)) &
            IIf(mins < 10, FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71876) & FormatNumber(mins, 0), FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71884) & FormatNumber(mins, 0)) &
            IIf(secs < 10, FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71890) & FormatNumber(secs, 1), FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71898) & FormatNumber(secs, 1))
    End Function
    ''' <summary>
    ''' Same steps and layout as S, but it uses different table entries for the sign and separators.
    ''' </summary>
    Function HR(ByVal a As Double) As String
        Dim d, mins, pre

        If Not FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.AGHDCHPLKPOCLMKAKGNBONMCIIENDLLDGPFA(312) Then
            pre = IIf(a < 0, FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71904), "")
            a = Math.Abs(a)
            d = Math.Floor(a)
            a = 60 * (a - d)
            mins = Math.Floor(a)

            a = 600 * (a - mins)
        End If
        Dim secs As Object = Math.Floor(a) / 10
        Return pre &
            IIf(d < 10, FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71910) & FormatNumber(d, 0), FormatNumber(d, 0)) &
            IIf(mins < 10, FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71916) & FormatNumber(mins, 0), FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71924) & FormatNumber(mins, 0)) &
            IIf(secs < 10, FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71930) & FormatNumber(secs, 1), FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71938) & FormatNumber(secs, 1))
    End Function
    ''' <summary>
    ''' Returns HR's text unchanged.
    ''' </summary>
    Function HHRM(ByVal a As Double) As String
        Return HR(a)
    End Function
    ''' <summary>
    ''' HR already marks negative values, so only values of zero or more get the extra table prefix
    ''' here. This puts an explicit sign text on both sides of zero.
    ''' </summary>
    Function SdmsWithSign(ByVal a As Double) As String

        Return IIf(a >= 0.0#, FMAGPABNHBFFEILAMEFPJGLDDAIADIKNOJLF.CKNGGOMDBBICDLDPHOHAMNIMDAMPBHMMHPPM(71944) & HR(a), HR(a))

    End Function


End Module


End Namespace
