' Converts an object's right ascension (hours) and declination (degrees) into site-relative
' results, using the form's shared latitude, longitude, time zone and daylight-saving state.
' Transit returns a meridian crossing as a fraction of a day; with Flag -1 or 1 it returns when
' the object crosses a given elevation. Az_El precesses the coordinates to the session date
' through Precess, then returns azimuth and elevation as a two-element array.
Imports System.Math

Namespace WindowsApplication1
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Astronomical functions "

    '------------------------------
    '------------------------------
#Region " Object transit time "
    Function Transit(ByVal RA, ByVal DEC, ByVal Elev, ByVal Flag)
        Dim Z, Cos_Z, Sin_Z
        ' The meridian time is found from RA times 15 in degrees, shifted by the zone offset and
        ' longitude, less 360 times GST at Int(JD)+1.5, then divided by 360.
        Transit = Range((15 * (RA + Site_TimeZone + DST)) - Site_Longitude - 360 * GST(Int(JD) + 1.5)) / 360
        If Site_Latitude >= 0 Then
            ' Z is computed only when the peak altitude (DEC+90-latitude) exceeds Elev; otherwise
            ' every Flag returns the meridian time.
            If DEC + 90 - Site_Latitude > Elev Then
                Sin_Z = Sin(Elev * PI / 180) - Sin(Site_Latitude * PI / 180) * Sin(DEC * PI / 180)
                Cos_Z = Cos(Site_Latitude * PI / 180) * Cos(DEC * PI / 180)
                ' A ratio of magnitude 1 or more has no Acos, so the object never crosses Elev.
                ' Flag -1 or 1 then returns -1, and Flag 0 keeps the meridian time.
                If Abs(Sin_Z / Cos_Z) >= 1 Then
                    If Flag = -1 Then Transit = -1
                    If Flag = 1 Then Transit = -1
                    Exit Function
                End If
                ' Z is the hour angle at Elev in degrees. Flag -1 subtracts it to give the time
                ' before the meridian, and Flag 1 adds it to give the time after.
                Z = 57.29577951308232 * Acos(Sin_Z / Cos_Z)
                Transit = Range(360 * Transit + Flag * Z) / 360
            End If
        Else
            ' This is the southern-latitude mirror of the peak-altitude test.
            If -DEC + 90 + Site_Latitude > Elev Then
                Sin_Z = Sin(Elev * PI / 180) - Sin(Site_Latitude * PI / 180) * Sin(DEC * PI / 180)
                Cos_Z = Cos(Site_Latitude * PI / 180) * Cos(DEC * PI / 180)
                If Abs(Sin_Z / Cos_Z) >= 1 Then
                    If Flag = -1 Then Transit = -1
                    If Flag = 1 Then Transit = -1
                    Exit Function
                End If
                Z = 57.29577951308232 * Acos(Sin_Z / Cos_Z)
                Transit = Range(360 * Transit + Flag * Z) / 360
            End If
        End If
    End Function
#End Region

#Region " Azimuth & Elevation return function "
    Function Az_El(ByVal DTime, ByVal RA, ByVal DC)
        Dim Az, El, LHA
        Dim Xy(2)
        Xy = Precess(Session_Date, RA, DC) : RA = Xy(0) : DC = Xy(1)
        ' DTime is shifted by the zone and daylight-saving hours before GST, giving the local hour
        ' angle in degrees.
        LHA = Range(360 * GST(DTime - Site_TimeZone / 24 - Daylight_Savings(CDate(Session_Date)) / 24) + Site_Longitude - 15 * RA)
        Az = 57.29577951308232 * Atan2(Sin(LHA * PI / 180), Cos(LHA * PI / 180) * Sin(Site_Latitude * PI / 180) - Tan(DC * PI / 180) * Cos(Site_Latitude * PI / 180))
        El = 57.29577951308232 * Asin(Sin(Site_Latitude * PI / 180) * Sin(DC * PI / 180) + Cos(Site_Latitude * PI / 180) * Cos(DC * PI / 180) * Cos(LHA * PI / 180))
        ' The Atan2 azimuth counts from south, so subtracting 180 makes it count from north.
        Xy(0) = Range(Az - 180)
        Xy(1) = El
        Az_El = Xy
    End Function
#End Region

#Region " Precess Function "
    Function Precess(ByVal S_Date, ByVal RA, ByVal DEC)
        Dim M, N, DT, M1, M2, Dd(2)
        M = 1.338
        N = 3.074
        DT = Year(CDate(S_Date)) + Month(CDate(S_Date)) / 12
        ' Yearly rates are scaled by the years since 2000. For example, 10 years at RA 0 and DEC 0
        ' gives RA +30.74 s and DEC +200.7 arcsec.
        M1 = (N + M * Sin(15 * RA * PI / 180) * Tan(DEC * PI / 180)) * (DT - 2000)
        M2 = 15 * M * Cos(15 * RA * PI / 180) * (DT - 2000)
        RA = RA + M1 / 3600
        DEC = DEC + M2 / 3600
        ' A single wrap keeps RA within 0–24 for shifts smaller than a day.
        If RA >= 24 Then RA = RA - 24
        If RA < 0 Then RA = RA + 24
        Dd(0) = RA
        Dd(1) = DEC
        Precess = Dd
    End Function
#End Region

#End Region

End Class
End Namespace
