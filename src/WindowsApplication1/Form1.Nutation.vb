' Shifts a star's right ascension and declination from the 1900 epoch to a given Julian Day by
' adding nutation and annual aberration corrections. Time is measured in Julian centuries, and the
' solar and lunar arguments, in degrees, feed periodic series for nutation in longitude and in
' obliquity. Those two values are projected onto RA and DEC together with aberration terms built
' from the Sun's true longitude. The corrections are summed in arcseconds, then converted and
' added, and RA is wrapped into the 0 to 24 hour range.
Option Strict Off
Option Explicit On
Imports System.Math
Namespace WindowsApplication1
Partial Public Class Form1
	Inherits System.Windows.Forms.Form

    'Nutate star's RA and DEC from UT Jan 0.5 1900 to Date (JDate is a Julian Day number)
    'returns RA, DEC in Hours and Degrees respectively
    Function Nutate(ByVal JDate, ByVal RA, ByVal DEC)
        Dim t, L, MM, S, N, ekl, NuRA, EE
        Dim NuDec, DeltaRA, Ecc
        Dim Nuta(2)
        Dim L1, M1, D1, Ome

        ' Julian centuries since JD 2415020; for example, JD 2451545 gives t = 30525/36525 ≈
        ' 0.8357.
        t = (JDate - 2415020) / 36525

        'Periodic terms

        L = Range(279.6967 + 36000.7689 * t + 0.000303 * t * t)
        D1 = Range(270.4342 + 481267.8831 * t - 0.001133 * t * t)
        MM = Range(358.4758 + 35999.0498 * t - 0.00015 * t * t)
        M1 = Range(296.1046 + 477198.8491 * t + 0.009192 * t * t)
        Ome = Range(259.1833 - 1934.142 * t + 0.002078 * t * t)
        'the Nutation in Longitude's period terms
        NuRA = (-(17.2327 + 0.01737 * t) * Sin(Ome * pi / 180))
        ' Every nutation term is in arcseconds, and the Ome term at about 17.2" dominates the sum.
        NuRA = NuRA - (1.2729 + 0.00013 * t) * Sin(2 * L * pi / 180)
        NuRA = NuRA + 0.2088 * Sin(2 * Ome * pi / 180)
        NuRA = NuRA - 0.2037 * Sin(2 * D1 * pi / 180)
        NuRA = NuRA + (0.1261 - 0.00031 * t) * Sin(MM * pi / 180)
        NuRA = NuRA + 0.0675 * Sin(M1 * pi / 180)
        NuRA = NuRA - (0.0497 - 0.00012 * t) * Sin((2 * L + MM) * pi / 180)
        NuRA = NuRA - 0.0342 * Sin((2 * D1 - Ome) * pi / 180)
        NuRA = NuRA - 0.0261 * Sin((2 * D1 + M1) * pi / 180)
        NuRA = NuRA + 0.0214 * Sin((2 * L - MM) * pi / 180)
        NuRA = NuRA - 0.0149 * Sin((2 * L - 2 * D1 + M1) * pi / 180)
        NuRA = NuRA + 0.0124 * Sin((2 * L - Ome) * pi / 180)
        NuRA = NuRA + 0.0114 * Sin((2 * D1 - M1) * pi / 180)

        '     Nutation in Obliquity's periodic terms
        EE = (9.21 + 0.00091 * t) * Cos(Ome * pi / 180)
        ' Nutation in obliquity is also summed in arcseconds, using cosines of the same arguments.
        EE = EE + (0.5522 - 0.00029 * t) * Cos(2 * L * pi / 180)
        EE = EE - 0.0904 * Cos(2 * Ome * pi / 180)
        EE = EE + 0.0884 * Cos(2 * D1 * pi / 180)
        EE = EE + 0.0216 * Cos((2 * L + MM) * pi / 180)
        EE = EE + 0.0183 * Cos((2 * D1 - Ome) * pi / 180)
        EE = EE + 0.0113 * Cos((2 * D1 + M1) * pi / 180)
        EE = EE - 0.0093 * Cos((2 * L - MM) * pi / 180)
        EE = EE - 0.0066 * Cos((2 * L - Ome) * pi / 180)

        ' The obliquity is in degrees and rotates the ecliptic corrections into equatorial RA and
        ' DEC.
        ekl = Range(23.452294 - 0.0130125 * t - 0.00000164 * t * t + 0.000000503 * t * t * t + 0.00256 * Cos(Ome * pi / 180))

        ' This is the Sun's equation of centre, which is added to L at step 58 to give the true
        ' longitude S.
        L1 = Range((1.91946 - 0.004789 * t - 0.000014 * t * t) * Sin(MM * pi / 180) + (0.020094 - 0.0001 * t) * Sin(2 * MM * pi / 180) + 0.000293 * Sin(3 * MM * pi / 180))

        ' Ecc and the longitude N scale the smaller, eccentricity-dependent aberration terms added
        ' at steps 71 and 73.
        Ecc = 0.016708634 - 0.000042037 * t - 0.0000001267 * t * t
        N = Range(102.93735 + 1.71946 * t + 0.00046 * t * t)
        S = Range(L + L1)

        '     The Nutation in Right Ascension & Declination
        DeltaRA = (NuRA * (Cos(ekl * pi / 180) + Sin(ekl * pi / 180) * Sin(15 * RA * pi / 180) * Tan(DEC * pi / 180)) - EE * Cos(15 * RA * pi / 180) * Tan(DEC * pi / 180))

        ' RA is in hours, so multiplying by 15 gives degrees before the trigonometric functions
        ' are applied.
        NuDec = NuRA * Sin(ekl * pi / 180) * Cos(15 * RA * pi / 180) + EE * Sin(15 * RA * pi / 180)

        '       The Annual Aberration in Right Ascension & Declination

        DeltaRA = DeltaRA - 20.49552 * (Cos(15 * RA * pi / 180) * Cos(S * pi / 180) * Cos(ekl * pi / 180) + Sin(15 * RA * pi / 180) * Sin(S * pi / 180)) / Cos(DEC * pi / 180)

        ' 20.49552 is the aberration constant in arcseconds.
        NuDec = NuDec - 20.49552 * (Cos(S * pi / 180) * Cos(ekl * pi / 180) * (Tan(ekl * pi / 180) * Cos(DEC * pi / 180) - Sin(15 * RA * pi / 180) * Sin(DEC * pi / 180)) + Cos(15 * RA * pi / 180) * Sin(DEC * pi / 180) * Sin(S * pi / 180))

        DeltaRA = DeltaRA + Ecc * 20.49552 * (Cos(15 * RA * pi / 180) * Cos(N * pi / 180) * Cos(ekl * pi / 180) + Sin(15 * RA * pi / 180) * Sin(N * pi / 180)) / Cos(DEC * pi / 180)

        NuDec = NuDec + Ecc * 20.49552 * (Cos(N * pi / 180) * Cos(ekl * pi / 180) * (Tan(ekl * pi / 180) * Cos(DEC * pi / 180) - Sin(15 * RA * pi / 180) * Sin(DEC * pi / 180)) + Cos(15 * RA * pi / 180) * Sin(DEC * pi / 180) * Sin(N * pi / 180))

        ' Dividing by 54000 (3600 × 15) turns arcseconds of arc into hours, so 15" becomes 1
        ' second of time.
        RA = RA + DeltaRA / 54000
        DEC = DEC + NuDec / 3600

        ' A single wrap only handles values that land just outside the 0 to 24 range.
        If (RA >= 24.0) Then RA = RA - 24.0
        If (RA < 0.0) Then RA = RA + 24.0

        ' The caller reads RA in hours from element 0 and DEC in degrees from element 1.
        Nuta(0) = RA
        Nuta(1) = DEC
        Nutate = Nuta

    End Function

End Class
End Namespace
