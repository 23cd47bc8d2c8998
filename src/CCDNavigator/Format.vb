' Shared helpers for converting astronomical values to and from text: a compact date-time stamp,
' numbers and strings padded to fixed widths, signed sexagesimal strings parsed to decimal values,
' and hour:minute strings parsed to a fraction of a day. The functions share no state and can be
' called in any order; VcalDateTime depends on DoubleExtensions.ToHMS placing hours, minutes and
' seconds at fixed character positions.
Namespace CCDNavigator
Public Class Format

    ' Converts to VCAL Date/Time {24 hr clock}
    Public Shared Function VcalDateTime(ByVal XDate As System.DateTime, ByVal XTime As Double)
        Dim VcalDateTimeRet
        ' Month and day get a leading zero when single-digit, so month 3 becomes "03"; the time
        ' part takes characters 1-2, 4-5 and 7-8 of the ToHMS text, dropping its separators.
        VcalDateTimeRet = XDate.Year.ToString + IIf(Len(XDate.Month.ToString) = 1, "0", "") + XDate.Month.ToString + IIf(Len(XDate.Day.ToString) = 1, "0", "") + XDate.Day.ToString + "T" + Mid(DoubleExtensions.ToHMS(XTime), 1, 2) + Mid(DoubleExtensions.ToHMS(XTime), 4, 2) + Mid(DoubleExtensions.ToHMS(XTime), 7, 2)

        Return VcalDateTimeRet
    End Function


    ' Substitute for printf() in C
    Public Shared Function Printf(ByVal X_Val, ByVal NNNN, ByVal MMMM)
        Dim Pad, PrintfRet
        ' Width is NNNN + MMMM + 2 less the formatted length, floored at zero; for 3.14159 with
        ' NNNN 3 and MMMM 2, "3.14" has length 4, giving 3 spaces. IncludeLeadingDigit is False,
        ' so 0.5 formats as ".50".
        Pad = Space(Math.Max(0, CInt(NNNN + MMMM + 2 - Len(FormatNumber(X_Val, CInt(MMMM), TriState.False, TriState.UseDefault, TriState.UseDefault)))))
        PrintfRet = Pad & FormatNumber(X_Val, CInt(MMMM), TriState.False, TriState.UseDefault, TriState.UseDefault)
        Return PrintfRet
    End Function

    Public Shared Function Pstring(ByVal Str_Val, ByVal NNNN)
        Dim PstringRet

        ' The result is always exactly NNNN characters: longer text is cut, shorter text is
        ' space-padded, so "Vega" at width 6 gives "Vega  ".
        If Len(Str_Val) >= NNNN Then
            Str_Val = Mid(Str_Val, 1, CInt(NNNN))
        End If
        PstringRet = Str_Val + Space(NNNN - Len(Str_Val))
        Return PstringRet
    End Function

    Public Shared Function Input_DMS(ByVal S_Time)
        Dim degs, mins, secs, parts, DMSret As Object, Sign As Object
        Sign = 1
        ' Only the first marker found in this order counts (+, N, E, then -, S, W), and everything
        ' before it is discarded; S, W or - makes the result negative.
        parts = InStr(S_Time, "+")
        If parts > 0 Then
            S_Time = Trim(Mid(S_Time, parts + 1))
        Else
            parts = InStr(S_Time, "N")
            If parts > 0 Then
                S_Time = Trim(Mid(S_Time, parts + 1))
            Else
                parts = InStr(S_Time, "E")
                If parts > 0 Then
                    S_Time = Trim(Mid(S_Time, parts + 1))
                Else
                    parts = InStr(S_Time, "-")
                    If parts > 0 Then
                        S_Time = Trim(Mid(S_Time, parts + 1))
                        Sign = -1
                    Else
                        parts = InStr(S_Time, "S")
                        If parts > 0 Then
                            S_Time = Trim(Mid(S_Time, parts + 1))
                            Sign = -1
                        Else
                            parts = InStr(S_Time, "W")
                            If parts > 0 Then
                                S_Time = Trim(Mid(S_Time, parts + 1))
                                Sign = -1
                            End If
                        End If
                    End If
                End If
            End If
        End If
        degs = 0
        mins = 0
        secs = 0
        parts = InStr(S_Time, ":")
        ' With no colon the result is 0; with one colon only degrees are kept. "-12:30:00" gives
        ' -(12 + 30/60) = -12.5.
        If parts > 1 Then
            degs = CDbl(Trim(Mid(S_Time, 1, parts - 1)))
            S_Time = Trim(Mid(S_Time, parts + 1))
            parts = InStr(S_Time, ":")
            If parts > 1 Then
                mins = CDbl(Trim(Mid(S_Time, 1, parts - 1)))
                S_Time = Trim(Mid(S_Time, parts + 1))
                secs = CDbl(Trim(CStr(S_Time)))
            End If
        End If
        DMSret = Sign * (degs + mins / 60 + secs / 3600)
        Input_DMS = DMSret
    End Function

    Public Shared Function Input_HM(ByVal S_Time)
        Dim Hour, Mins, Secs, HMret As Object
        Hour = 0
        Mins = 0
        Secs = 0
        ' Seconds are never parsed; "6:30" gives (6 + 0.5)/24 ≈ 0.2708, ":30" treats hours as 0,
        ' and text without a colon is whole hours.
        If InStr(S_Time, ":") Then
            If InStr(S_Time, ":") > 1 Then
                Hour = CDbl(Trim(Mid(S_Time, 1, InStr(S_Time, ":") - 1)))
            End If
            Mins = CDbl(Trim(Mid(S_Time, InStr(S_Time, ":") + 1)))
        Else
            Hour = CDbl(Trim(Mid(S_Time, 1)))
        End If

        HMret = (Hour + Mins / 60 + Secs / 3600) / 24
        Input_HM = HMret
    End Function

End Class
End Namespace
