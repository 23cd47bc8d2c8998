Namespace CCDNavigator
Module DoubleExtensions

    <System.Runtime.CompilerServices.Extension()> Public Function ToLTUT(ByVal D_Time As Double) As String
        If Observatory.DisplayUT Then
            ' Zone plus DST is in hours, so dividing by 24 turns it into days. With zone 1 and DST
            ' 1, local 0.9167 (22:00) becomes 0.8333 and shows as "20:00ut". A result below zero
            ' is wrapped by ToHM.
            D_Time -= (Observatory.Zone + DST(Session.SessDate)) / 24

            Return ToHM(D_Time) & "ut"
        Else
            Return ToHM(D_Time)
        End If
    End Function

    <System.Runtime.CompilerServices.Extension()> Public Function ToHrAndMin(ByVal D_Time As Double) As String
        'First reduce to less than 24:00 if great than or round off a -ve time
        Do While D_Time < 0
            D_Time += 1
        Loop
        Do While D_Time >= 1
            D_Time -= 1
        Loop
        'So now we have a time between 0.00 and 23:59:59
        D_Time *= 24    'Convert to hours
        Dim Hr As Object = Math.Floor(D_Time)
        D_Time = (60) * (D_Time - Hr)
        Dim Min As Object = Math.Floor(D_Time)
        D_Time = (600) * (D_Time - Min)
        Dim HStr, MStr, S As Object
        Dim T As Object = Math.Floor(D_Time) / 10
        HStr = IIf(Hr < 10, "0" & FormatNumber(Hr, 0), FormatNumber(Hr, 0))
        MStr = IIf(Min < 10, ":0" & FormatNumber(Min, 0), ":" & FormatNumber(Min, 0))
        S = IIf(T < 10, ":0" & FormatNumber(T, 0), ":" & FormatNumber(T, 0))

        ' Counts are not zero-padded, and the singular is used only for exactly 1: 0.0417 days
        ' gives "1 hr 0 mins".
        Dim temp As String = FormatNumber(Hr, 0) & IIf(Hr = 1, " hr ", " hrs ") & FormatNumber(Min, 0) & IIf(Min = 1, " min", " mins")
        Return temp

    End Function

    <System.Runtime.CompilerServices.Extension()> Public Function ToHM(ByVal D_Time As Double) As String
        'First reduce to less than 24:00 if greater than or round off a -ve time
        Do While D_Time < 0
            ' Each pass shifts the value by one whole day, so 1.25 reads as 06:00 and -0.25 as
            ' 18:00. The loops run once per day of offset, so inputs far outside 0 to 1 cost more
            ' passes.
            D_Time += 1
        Loop
        Do While D_Time >= 1
            D_Time -= 1
        Loop
        'So now we have a time between 0.00 and 23:59:59
        D_Time *= 24    'Convert to hours
        ' Hr and Min are Object, so the comparisons and IIf results below are late-bound and need
        ' Option Strict Off.
        Dim Hr As Object = Math.Floor(D_Time)
        D_Time = (60) * (D_Time - Hr)
        Dim Min As Object = Math.Floor(D_Time)
        D_Time = (600) * (D_Time - Min)
        Dim HStr, MStr, S As Object
        Dim T As Object = Math.Floor(D_Time) / 10
        HStr = IIf(Hr < 10, "0" & FormatNumber(Hr, 0), FormatNumber(Hr, 0))
        MStr = IIf(Min < 10, ":0" & FormatNumber(Min, 0), ":" & FormatNumber(Min, 0))
        S = IIf(T < 10, ":0" & FormatNumber(T, 0), ":" & FormatNumber(T, 0))

        Dim temp As String = HStr & MStr
        Return temp

    End Function

    <System.Runtime.CompilerServices.Extension()> Public Function ToHMS(ByVal D_Time As Double) As String
        'Converts a double representing a time in days into a time string 
        'First reduce to less than 24:00 if greater than or round off a -ve time 
        Do While D_Time < 0
            D_Time += 1
        Loop
        Do While D_Time >= 1
            D_Time -= 1
        Loop
        'So now we have a time between 0.00 and 23:59:59
        D_Time *= 24    'Convert to hours
        Dim Hr As Object = Math.Floor(D_Time)
        D_Time = (60) * (D_Time - Hr)
        Dim Min As Object = Math.Floor(D_Time)
        D_Time = (600) * (D_Time - Min)
        Dim HStr, MStr, S As Object
        Dim T As Object = Math.Floor(D_Time / 10)
        HStr = IIf(Hr < 10, "0" & FormatNumber(Hr, 0), FormatNumber(Hr, 0))
        MStr = IIf(Min < 10, ":0" & FormatNumber(Min, 0), ":" & FormatNumber(Min, 0))
        S = IIf(T < 10, ":0" & FormatNumber(T, 0), ":" & FormatNumber(T, 0))

        Dim temp As String = HStr & MStr & S
        Return temp

    End Function

    <System.Runtime.CompilerServices.Extension()> Public Function ToHMSS(ByVal D_Time As Double) As String
        'Converts a double representing a time in days into a time string
        'First reduce to less than 24:00 if greater than or round off a -ve time
        Do While D_Time < 0
            D_Time += 1
        Loop
        Do While D_Time >= 1
            D_Time -= 1
        Loop
        'So now we have a time between 0.00 and 23:59:59
        D_Time *= 24    'Convert to hours
        Dim Hr As Object = Math.Floor(D_Time)
        D_Time = (60) * (D_Time - Hr)
        Dim Min As Object = Math.Floor(D_Time)
        D_Time = (600) * (D_Time - Min)
        Dim HStr, MStr, S As Object
        ' The minute remainder times 600 is floored and then divided by 10, giving tenths of a
        ' second: 0.1234 min gives 74, then 7.4 s. Floor truncates rather than rounds, here and
        ' for hours and minutes, so 0.99999 days still shows 23:59.
        Dim T As Object = Math.Floor(D_Time) / 10
        HStr = IIf(Hr < 10, "0" & FormatNumber(Hr, 0), FormatNumber(Hr, 0))
        MStr = IIf(Min < 10, ":0" & FormatNumber(Min, 0), ":" & FormatNumber(Min, 0))
        ' FormatNumber follows the current culture, so the decimal mark may be a comma.
        S = IIf(T < 10, ":0" & FormatNumber(T, 1), ":" & FormatNumber(T, 1))

        Dim temp As String = HStr & MStr & S
        Return temp

    End Function

    <System.Runtime.CompilerServices.Extension()>
    Public Function ToLatitude(ByVal D_Angle As Double) As String

        Dim Sign As Object = IIf(D_Angle < 0, "S ", "N ")
        D_Angle = Math.Abs(D_Angle)
        Dim D, M, DStr, MStr, S As Object
        ' The value is not range-checked, and zero reads as "N". For example, 51.5 gives N 51° 30'
        ' 00.0 followed by Chr(34), the seconds mark.
        D = Math.Floor(D_Angle)
        D_Angle = 60 * (D_Angle - D)
        M = Math.Floor(D_Angle)
        D_Angle = 600 * (D_Angle - M)
        Dim T As Object = Math.Floor(D_Angle) / 10
        DStr = IIf(D < 10, "0" & FormatNumber(D, 0) & "° ", FormatNumber(D, 0) & "° ")
        MStr = IIf(M < 10, "0" & FormatNumber(M, 0) & "' ", FormatNumber(M, 0) & "' ")
        S = IIf(T < 10, "0" & FormatNumber(T, 1) & Chr(34), FormatNumber(T, 1) & Chr(34) & " ")
        Dim temp As String = Sign & DStr & MStr & S

        Return temp

    End Function

    <System.Runtime.CompilerServices.Extension()>
    Public Function ToLongitude(ByVal D_Angle As Double) As String

        Dim Sign As Object = IIf(D_Angle < 0, "W ", "E ")
        D_Angle = Math.Abs(D_Angle)
        Dim D, M, DStr, MStr, S As Object
        ' Angles are not reduced modulo 360. Negatives read as west and zero as east.
        D = Math.Floor(D_Angle)
        D_Angle = 60 * (D_Angle - D)
        M = Math.Floor(D_Angle)
        D_Angle = 600 * (D_Angle - M)
        Dim T As Object = Math.Floor(D_Angle) / 10
        DStr = IIf(D < 10, "0" & FormatNumber(D, 0) & "° ", FormatNumber(D, 0) & "° ")
        MStr = IIf(M < 10, "0" & FormatNumber(M, 0) & "' ", FormatNumber(M, 0) & "' ")
        S = IIf(T < 10, "0" & FormatNumber(T, 1) & Chr(34), FormatNumber(T, 1) & Chr(34) & " ")
        Dim temp As String = Sign & DStr & MStr & S

        Return temp

    End Function

    <System.Runtime.CompilerServices.Extension()> Public Function ToDMS(ByVal D_Angle As Double) As String
        'Converts an angle in degrees into a string in the format of DD:MM:SS

        Dim Sign As Object = IIf(D_Angle < 0, "-", "")
        D_Angle = Math.Abs(D_Angle)
        Dim D, M, DStr, MStr, S As Object
        D = Math.Floor(D_Angle)
        D_Angle = 60 * (D_Angle - D)
        M = Math.Floor(D_Angle)
        D_Angle = 600 * (D_Angle - M)
        Dim T As Object = Math.Floor(D_Angle) / 10
        DStr = IIf(D < 10, "0" & FormatNumber(D, 0), FormatNumber(D, 0))
        MStr = IIf(M < 10, ":0" & FormatNumber(M, 0), ":" & FormatNumber(M, 0))
        S = IIf(T < 10, ":0" & FormatNumber(T, 1), ":" & FormatNumber(T, 1))
        Dim temp As String = Sign & DStr & MStr & S

        Return temp

    End Function

    <System.Runtime.CompilerServices.Extension()> Public Function ToDMSS(ByVal D_Angle As Double) As String
        'Converts an angle in degrees into a string in the format of DD:MM:SS.S

        Dim Sign As Object = IIf(D_Angle < 0, "-", "")
        ' The sign is read before Math.Abs because the degree field cannot show it when it floors
        ' to zero: -0.5 gives "-00:30:00.0".
        D_Angle = Math.Abs(D_Angle)
        Dim D, M, DStr, MStr, S As Object
        D = Math.Floor(D_Angle)
        D_Angle = 60 * (D_Angle - D)
        M = Math.Floor(D_Angle)
        D_Angle = 600 * (D_Angle - M)
        Dim T As Object = Math.Floor(D_Angle) / 10
        DStr = IIf(D < 10, "0" & FormatNumber(D, 0), FormatNumber(D, 0))
        MStr = IIf(M < 10, ":0" & FormatNumber(M, 0), ":" & FormatNumber(M, 0))
        S = IIf(T < 10, ":0" & FormatNumber(T, 1), ":" & FormatNumber(T, 1))
        Dim temp As String = Sign & DStr & MStr & S

        Return temp

    End Function

    ''' <summary>
    ''' No division by 15 is done here, so the value must already be in hours. A value in degrees
    ''' would print as degrees.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()> Public Function ToRA(ByVal D_Angle As Double) As String
        'Converts a right ascension into a string in the format of Hh:Mm:S.S

        Return ToDMSS(D_Angle)

    End Function

    ''' <summary>
    ''' Zero and positive values get a leading "+". Negatives already carry "-" from ToDMSS, so a
    ''' sign always appears.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()> Public Function ToDEC(ByVal D_Angle As Double) As String
        'Converts a declination in degrees into a string in the format of Dd:Mm:S.S

        Return IIf(D_Angle >= 0, "+" & ToDMSS(D_Angle), ToDMSS(D_Angle))

    End Function

End Module
End Namespace
