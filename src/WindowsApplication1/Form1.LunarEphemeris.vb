' Computes the Moon's apparent place and visibility for the Julian date passed as LDate, and
' stores the results in Form1's members Moon_RA, Moon_DEC, Moon_Rise, Moon_Set, Moon_Transit and
' Moon_Illum. It reads the site settings Site_Latitude, Site_Longitude, Site_Altitude,
' Site_TimeZone and DST, and relies on the helpers Range, GST and Atan2. The work runs as one
' pipeline: mean arguments, then the summed ecliptic longitude, latitude and parallax, then
' equatorial coordinates, then the topocentric correction, then rise, set and transit, and last
' the illuminated fraction. Each stage consumes the previous stage's variables, so the order of
' the blocks cannot be changed freely. All locals are Object, so the arithmetic is late-bound at
' run time.
Namespace WindowsApplication1
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ' SUBROUTINES AND FUNCTIONS

    Public Sub Get_Lunar_Data(ByVal LDate)
        'library of moon functions

        ' 1. Calculate the ecliptic coordinates of the Moon
        'The mean orbital arguments are computed from polynomials in Julian centuries,
        'then the periodic terms of the series expansions are summed to them.

        Dim LatSum, EclLat, Elong, DeltaRA, Ecc, Obliquity, ArgLat, HourAngle, PhaseAngle, EclLong, MoonLong, SunAnom, MoonAnom, Node, RhoCos, RhoSin, Parallax As Object

        ' Every polynomial below is in this unit. For LDate = 2451545.0, Centuries = (2451545 -
        ' 2415020) / 36525 = 36525 / 36525 = 1.0.
        Dim Centuries As Object = (LDate - 2415020.0) / 36525.0 'Get Centuries past J1900
        ' Angles here are in degrees. At Centuries = 1 the raw sum is 270.434164 + 481267.8831 -
        ' 0.001133 + 0.0000019 = 481538.3161329 before Range is applied. The same pattern holds
        ' for the five mean arguments that follow.
        MoonLong = Range(270.434164 + 481267.8831 * Centuries - 0.001133 * Centuries * Centuries + 0.0000019 * Centuries * Centuries * Centuries) 'Moon Mean Longitude
        SunAnom = Range(358.475833 + 35999.0498 * Centuries - 0.00015 * Centuries * Centuries - 0.0000033 * Centuries * Centuries * Centuries) 'Sun Mean Anomoly
        MoonAnom = Range(296.104608 + 477198.8491 * Centuries + 0.009192 * Centuries * Centuries + 0.0000144 * Centuries * Centuries * Centuries) 'Moon Mean Anomoly
        Elong = Range(350.737486 + 445267.1142 * Centuries - 0.001436 * Centuries * Centuries + 0.0000019 * Centuries * Centuries * Centuries) 'Mean Elongation
        ArgLat = Range(11.250889 + 483202.0251 * Centuries - 0.003211 * Centuries * Centuries - 0.0000003 * Centuries * Centuries * Centuries) 'Argument of Latitude
        Node = Range(259.183275 - 1934.142 * Centuries + 0.002078 * Centuries * Centuries + 0.0000022 * Centuries * Centuries * Centuries) 'Longitude of Lunar Ascending Node

        'Low order periodic terms 
        'in multiples of the fundamental arguments

        MoonLong = MoonLong + 0.000233 * Math.Sin((51.2 + 20.2 * Centuries) * (Math.PI / 180))

        ' The same sine argument, 51.2 + 20.2 * Centuries, drives the small corrections to
        ' MoonLong, SunAnom, MoonAnom and Elong. Only SunAnom has it subtracted.
        SunAnom = SunAnom - 0.001778 * Math.Sin((51.2 + 20.2 * Centuries) * (Math.PI / 180))

        MoonAnom = MoonAnom + 0.000817 * Math.Sin((51.2 + 20.2 * Centuries) * (Math.PI / 180))

        Elong = Elong + 0.002011 * Math.Sin((51.2 + 20.2 * Centuries) * (Math.PI / 180))

        ' sg is one shared additive correction. It is added to MoonLong, MoonAnom, Elong and
        ' ArgLat below, but not to SunAnom.
        Dim sg As Object = 0.003964 * Math.Sin((346.56 + 132.87 * Centuries - 0.0091731 * Centuries * Centuries) * (Math.PI / 180))

        ' These node terms use Node after Range, in degrees, converted inline to radians.
        MoonLong = MoonLong + sg + 0.001964 * Math.Sin(Node * Math.PI / 180)

        MoonAnom = MoonAnom + sg + 0.002541 * Math.Sin(Node * Math.PI / 180)

        Elong = Elong + sg + 0.001964 * Math.Sin(Node * Math.PI / 180)

        ' The node coefficient for ArgLat is negative and much larger than the node coefficients
        ' for the other arguments.
        ArgLat = ArgLat + sg - 0.024691 * Math.Sin(Node * Math.PI / 180)
        ' This argument, Node + 275.05 - 2.3 * Centuries, appears again in NodeTerm2 for the
        ' latitude correction.
        ArgLat = ArgLat - 0.004328 * Math.Sin((Node + 275.05 - 2.3 * Centuries) * Math.PI / 180)

        ' Ecc scales the periodic terms that involve SunAnom. A term whose argument contains
        ' SunAnom once carries Ecc, and a term with 2 * SunAnom carries Ecc * Ecc. At Centuries =
        ' 1, Ecc = 1 - 0.002495 - 0.00000752 = 0.99749748.
        Ecc = 1 - 0.002495 * Centuries - 0.00000752 * Centuries * Centuries

        'sum the periodic terms of the ecliptic longitude
        EclLong = MoonLong + 6.28875 * Math.Sin(Math.PI / 180 * MoonAnom)
        ' Each term adds coefficient * sin(combination of arguments). The combinations are in
        ' degrees and are converted by Math.PI / 180 inside the call. EclLong starts from MoonLong
        ' and is never passed through Range; it is only used inside sin and cos, so its size does
        ' not matter.
        EclLong = EclLong + 1.274018 * Math.Sin(Math.PI / 180 * (2 * Elong - MoonAnom))
        EclLong = EclLong + 0.658309 * Math.Sin(Math.PI / 180 * (2 * Elong))
        EclLong = EclLong + 0.213616 * Math.Sin(Math.PI / 180 * (2 * MoonAnom))
        EclLong = EclLong - 0.185596 * Math.Sin(Math.PI / 180 * SunAnom) * Ecc
        ' Math.PI / 180 * 2 * ArgLat evaluates left to right, so this equals the sine of 2 *
        ' ArgLat in radians, the same as the parenthesised forms.
        EclLong = EclLong - 0.114336 * Math.Sin(Math.PI / 180 * 2 * ArgLat)
        EclLong = EclLong + 0.058793 * Math.Sin(Math.PI / 180 * (2 * Elong - 2 * MoonAnom))
        EclLong = EclLong + 0.057212 * Math.Sin(Math.PI / 180 * (2 * Elong - SunAnom - MoonAnom)) * Ecc
        EclLong = EclLong + 0.05332 * Math.Sin(Math.PI / 180 * (2 * Elong + MoonAnom))
        EclLong = EclLong + 0.045874 * Math.Sin(Math.PI / 180 * (2 * Elong - SunAnom)) * Ecc
        EclLong = EclLong + 0.041024 * Math.Sin(Math.PI / 180 * (MoonAnom - SunAnom)) * Ecc
        EclLong = EclLong - 0.034718 * Math.Sin(Math.PI / 180 * Elong)
        EclLong = EclLong - 0.030465 * Math.Sin(Math.PI / 180 * (SunAnom + MoonAnom)) * Ecc
        EclLong = EclLong + 0.015326 * Math.Sin(Math.PI / 180 * (2 * Elong - 2 * ArgLat))
        EclLong = EclLong - 0.012528 * Math.Sin(Math.PI / 180 * (2 * ArgLat + MoonAnom))
        EclLong = EclLong - 0.01098 * Math.Sin(Math.PI / 180 * (2 * ArgLat - MoonAnom))
        EclLong = EclLong + 0.010674 * Math.Sin(Math.PI / 180 * (4 * Elong - MoonAnom))
        EclLong = EclLong + 0.010034 * Math.Sin(Math.PI / 180 * (3 * MoonAnom))
        EclLong = EclLong + 0.008548 * Math.Sin(Math.PI / 180 * (4 * Elong - 2 * MoonAnom))
        EclLong = EclLong - 0.00791 * Math.Sin(Math.PI / 180 * (SunAnom - MoonAnom + 2 * Elong)) * Ecc
        EclLong = EclLong - 0.006783 * Math.Sin(Math.PI / 180 * (2 * Elong + SunAnom)) * Ecc
        EclLong = EclLong + 0.005162 * Math.Sin(Math.PI / 180 * (MoonAnom - Elong))
        EclLong = EclLong + 0.005 * Math.Sin(Math.PI / 180 * (SunAnom + Elong)) * Ecc
        EclLong = EclLong + 0.004049 * Math.Sin(Math.PI / 180 * (MoonAnom - SunAnom + 2 * Elong)) * Ecc
        EclLong = EclLong + 0.003996 * Math.Sin(Math.PI / 180 * (2 * MoonAnom + 2 * Elong))
        EclLong = EclLong + 0.003862 * Math.Sin(Math.PI / 180 * (4 * Elong))
        EclLong = EclLong + 0.003665 * Math.Sin(Math.PI / 180 * (2 * Elong - 3 * MoonAnom))
        EclLong = EclLong + 0.002695 * Math.Sin(Math.PI / 180 * (2 * MoonAnom - SunAnom)) * Ecc
        EclLong = EclLong + 0.002602 * Math.Sin(Math.PI / 180 * (MoonAnom - 2 * ArgLat - 2 * Elong))
        EclLong = EclLong + 0.002396 * Math.Sin(Math.PI / 180 * (2 * Elong - SunAnom - 2 * MoonAnom)) * Ecc
        EclLong = EclLong - 0.002349 * Math.Sin(Math.PI / 180 * (MoonAnom + Elong))
        ' This term has 2 * SunAnom in its argument, hence the squared Ecc.
        EclLong = EclLong + 0.002249 * Math.Sin(Math.PI / 180 * (2 * Elong - 2 * SunAnom)) * Ecc * Ecc
        EclLong = EclLong - 0.002125 * Math.Sin(Math.PI / 180 * (2 * MoonAnom + SunAnom)) * Ecc
        EclLong = EclLong - 0.002079 * Math.Sin(Math.PI / 180 * (2 * SunAnom)) * Ecc * Ecc
        EclLong = EclLong + 0.002059 * Math.Sin(Math.PI / 180 * (2 * Elong - MoonAnom - 2 * SunAnom)) * Ecc * Ecc
        EclLong = EclLong - 0.001773 * Math.Sin(Math.PI / 180 * (MoonAnom + 2 * Elong - 2 * ArgLat))
        EclLong = EclLong - 0.001595 * Math.Sin(Math.PI / 180 * (2 * ArgLat + 2 * Elong))
        EclLong = EclLong + 0.00122 * Math.Sin(Math.PI / 180 * (4 * Elong - SunAnom - MoonAnom)) * Ecc
        EclLong = EclLong - 0.00111 * Math.Sin(Math.PI / 180 * (2 * MoonAnom + 2 * ArgLat))
        EclLong = EclLong + 0.000892 * Math.Sin(Math.PI / 180 * (MoonAnom - 3 * Elong))
        EclLong = EclLong - 0.000811 * Math.Sin(Math.PI / 180 * (SunAnom + MoonAnom + 2 * Elong)) * Ecc
        EclLong = EclLong + 0.000761 * Math.Sin(Math.PI / 180 * (4 * Elong - SunAnom - 2 * MoonAnom)) * Ecc
        EclLong = EclLong + 0.000717 * Math.Sin(Math.PI / 180 * (MoonAnom - 2 * SunAnom)) * Ecc * Ecc
        EclLong = EclLong + 0.000704 * Math.Sin(Math.PI / 180 * (MoonAnom - 2 * SunAnom - 2 * Elong)) * Ecc * Ecc
        EclLong = EclLong + 0.000693 * Math.Sin(Math.PI / 180 * (SunAnom - 2 * MoonAnom + 2 * Elong)) * Ecc
        EclLong = EclLong + 0.000598 * Math.Sin(Math.PI / 180 * (2 * Elong - SunAnom - 2 * ArgLat)) * Ecc
        EclLong = EclLong + 0.00055 * Math.Sin(Math.PI / 180 * (MoonAnom + 4 * Elong))
        EclLong = EclLong + 0.000538 * Math.Sin(Math.PI / 180 * (4 * MoonAnom))
        EclLong = EclLong + 0.000521 * Math.Sin(Math.PI / 180 * (4 * Elong - SunAnom)) * Ecc
        EclLong = EclLong + 0.000486 * Math.Sin(Math.PI / 180 * (2 * MoonAnom - Elong))

        'sum the periodic terms of the ecliptic latitude
        LatSum = 5.128189 * Math.Sin(Math.PI / 180 * ArgLat)
        ' LatSum is built the same way as EclLong. Its leading 5.128189 * sin(ArgLat) term
        ' dominates, giving latitudes of roughly ±5 degrees.
        LatSum = LatSum + 0.280606 * Math.Sin(Math.PI / 180 * (MoonAnom + ArgLat))
        LatSum = LatSum + 0.277693 * Math.Sin(Math.PI / 180 * (MoonAnom - ArgLat))
        LatSum = LatSum + 0.173238 * Math.Sin(Math.PI / 180 * (2 * Elong - ArgLat))
        LatSum = LatSum + 0.055413 * Math.Sin(Math.PI / 180 * (2 * Elong + ArgLat - MoonAnom))
        LatSum = LatSum + 0.046272 * Math.Sin(Math.PI / 180 * (2 * Elong - ArgLat - MoonAnom))
        LatSum = LatSum + 0.032573 * Math.Sin(Math.PI / 180 * (2 * Elong + ArgLat))
        LatSum = LatSum + 0.017198 * Math.Sin(Math.PI / 180 * (2 * MoonAnom + ArgLat))
        LatSum = LatSum + 0.009267 * Math.Sin(Math.PI / 180 * (2 * Elong + MoonAnom - ArgLat))
        LatSum = LatSum + 0.008823 * Math.Sin(Math.PI / 180 * (2 * MoonAnom - ArgLat))
        LatSum = LatSum + 0.008247 * Math.Sin(Math.PI / 180 * (2 * Elong - SunAnom - ArgLat)) * Ecc
        LatSum = LatSum + 0.004323 * Math.Sin(Math.PI / 180 * (2 * Elong - ArgLat - 2 * MoonAnom))
        LatSum = LatSum + 0.0042 * Math.Sin(Math.PI / 180 * (2 * Elong + ArgLat + MoonAnom))
        LatSum = LatSum + 0.003372 * Math.Sin(Math.PI / 180 * (ArgLat - SunAnom - 2 * Elong)) * Ecc
        LatSum = LatSum + 0.002472 * Math.Sin(Math.PI / 180 * (2 * Elong + ArgLat - SunAnom - MoonAnom)) * Ecc
        LatSum = LatSum + 0.002222 * Math.Sin(Math.PI / 180 * (2 * Elong + ArgLat - SunAnom)) * Ecc
        LatSum = LatSum + 0.002072 * Math.Sin(Math.PI / 180 * (2 * Elong - ArgLat - SunAnom - MoonAnom)) * Ecc
        LatSum = LatSum + 0.001877 * Math.Sin(Math.PI / 180 * (ArgLat - SunAnom + MoonAnom)) * Ecc
        LatSum = LatSum + 0.001828 * Math.Sin(Math.PI / 180 * (4 * Elong - ArgLat - MoonAnom))
        LatSum = LatSum - 0.001803 * Math.Sin(Math.PI / 180 * (ArgLat + SunAnom)) * Ecc
        LatSum = LatSum - 0.00175 * Math.Sin(Math.PI / 180 * (3 * ArgLat))
        LatSum = LatSum + 0.00157 * Math.Sin(Math.PI / 180 * (MoonAnom - SunAnom - ArgLat)) * Ecc
        LatSum = LatSum - 0.001487 * Math.Sin(Math.PI / 180 * (ArgLat + Elong))
        LatSum = LatSum - 0.001481 * Math.Sin(Math.PI / 180 * (ArgLat + SunAnom + MoonAnom)) * Ecc
        LatSum = LatSum + 0.001417 * Math.Sin(Math.PI / 180 * (ArgLat - SunAnom - MoonAnom)) * Ecc
        LatSum = LatSum + 0.00135 * Math.Sin(Math.PI / 180 * (ArgLat - SunAnom)) * Ecc
        LatSum = LatSum + 0.00133 * Math.Sin(Math.PI / 180 * (ArgLat - Elong))
        LatSum = LatSum + 0.001106 * Math.Sin(Math.PI / 180 * (ArgLat + 3 * MoonAnom))
        LatSum = LatSum + 0.00102 * Math.Sin(Math.PI / 180 * (4 * Elong - ArgLat))
        LatSum = LatSum + 0.000833 * Math.Sin(Math.PI / 180 * (ArgLat + 4 * Elong - MoonAnom))
        LatSum = LatSum + 0.000781 * Math.Sin(Math.PI / 180 * (MoonAnom - 3 * ArgLat))
        LatSum = LatSum + 0.00067 * Math.Sin(Math.PI / 180 * (ArgLat + 4 * Elong - 2 * MoonAnom))
        LatSum = LatSum + 0.000606 * Math.Sin(Math.PI / 180 * (2 * Elong - 3 * ArgLat))
        LatSum = LatSum + 0.000597 * Math.Sin(Math.PI / 180 * (2 * Elong + 2 * MoonAnom - ArgLat))
        LatSum = LatSum + 0.000492 * Math.Sin(Math.PI / 180 * (2 * Elong + MoonAnom - SunAnom - ArgLat)) * Ecc
        LatSum = LatSum + 0.00045 * Math.Sin(Math.PI / 180 * (2 * MoonAnom - ArgLat - 2 * Elong))
        LatSum = LatSum + 0.000439 * Math.Sin(Math.PI / 180 * (3 * MoonAnom - ArgLat))
        LatSum = LatSum + 0.000423 * Math.Sin(Math.PI / 180 * (ArgLat + 2 * Elong + 2 * MoonAnom))
        LatSum = LatSum + 0.000422 * Math.Sin(Math.PI / 180 * (2 * Elong - ArgLat - 3 * MoonAnom))
        LatSum = LatSum - 0.000367 * Math.Sin(Math.PI / 180 * (SunAnom + ArgLat + 2 * Elong - MoonAnom)) * Ecc
        LatSum = LatSum - 0.000353 * Math.Sin(Math.PI / 180 * (SunAnom + ArgLat + 2 * Elong)) * Ecc
        LatSum = LatSum + 0.000331 * Math.Sin(Math.PI / 180 * (ArgLat + 4 * Elong))
        LatSum = LatSum + 0.000317 * Math.Sin(Math.PI / 180 * (2 * Elong + ArgLat - SunAnom + MoonAnom)) * Ecc
        LatSum = LatSum + 0.000306 * Math.Sin(Math.PI / 180 * (2 * Elong - 2 * SunAnom - ArgLat)) * Ecc * Ecc
        LatSum = LatSum - 0.000283 * Math.Sin(Math.PI / 180 * (MoonAnom + 3 * ArgLat))

        'Correct the latitude for the terms of the lunar node
        Dim NodeTerm1 As Object = 0.0004664 * Math.Cos(Math.PI / 180 * Node)
        ' The constant factors 0.0004664 and 0.0000754 are far smaller than 1, so the correction
        ' changes LatSum only slightly. For example, with Node = 0 and NodeTerm2 ignored, the
        ' factor is 1 - 0.0004664 = 0.9995336.
        Dim NodeTerm2 As Object = 0.0000754 * Math.Cos(Math.PI / 180 * (Node + 275.05 - 2.3 * Centuries))
        EclLat = LatSum * (1 - NodeTerm1 - NodeTerm2)

        'Sum the periodic terms of the horizontal parallax
        Parallax = 0.950724
        ' Parallax is the equatorial horizontal parallax in degrees. It starts at 0.950724 and is
        ' changed by cosine terms, with Ecc applied as in the longitude series. It is used later
        ' only through Math.Sin.
        Parallax = Parallax + 0.051818 * Math.Cos(Math.PI / 180 * MoonAnom)
        Parallax = Parallax + 0.009531 * Math.Cos(Math.PI / 180 * (2 * Elong - MoonAnom))
        Parallax = Parallax + 0.007843 * Math.Cos(Math.PI / 180 * 2 * Elong)
        Parallax = Parallax + 0.002824 * Math.Cos(Math.PI / 180 * 2 * MoonAnom)
        Parallax = Parallax + 0.000857 * Math.Cos(Math.PI / 180 * (2 * Elong + MoonAnom))
        Parallax = Parallax + 0.000533 * Math.Cos(Math.PI / 180 * (2 * Elong - SunAnom)) * Ecc
        Parallax = Parallax + 0.000401 * Math.Cos(Math.PI / 180 * (2 * Elong - SunAnom - MoonAnom)) * Ecc
        Parallax = Parallax + 0.00032 * Math.Cos(Math.PI / 180 * (MoonAnom - SunAnom)) * Ecc
        Parallax = Parallax - 0.000271 * Math.Cos(Math.PI / 180 * Elong)
        Parallax = Parallax - 0.000264 * Math.Cos(Math.PI / 180 * (SunAnom + MoonAnom)) * Ecc
        Parallax = Parallax - 0.000198 * Math.Cos(Math.PI / 180 * (2 * ArgLat - MoonAnom))
        Parallax = Parallax + 0.000173 * Math.Cos(Math.PI / 180 * (3 * MoonAnom))
        Parallax = Parallax + 0.000167 * Math.Cos(Math.PI / 180 * (4 * Elong - MoonAnom))
        Parallax = Parallax - 0.000111 * Math.Cos(Math.PI / 180 * SunAnom) * Ecc
        Parallax = Parallax + 0.000103 * Math.Cos(Math.PI / 180 * (4 * Elong - 2 * MoonAnom))
        Parallax = Parallax - 0.000084 * Math.Cos(Math.PI / 180 * (2 * MoonAnom - 2 * Elong))
        Parallax = Parallax - 0.000083 * Math.Cos(Math.PI / 180 * (2 * Elong + SunAnom)) * Ecc
        Parallax = Parallax + 0.000079 * Math.Cos(Math.PI / 180 * (2 * Elong + 2 * MoonAnom))
        Parallax = Parallax + 0.000072 * Math.Cos(Math.PI / 180 * (4 * Elong))
        Parallax = Parallax + 0.000064 * Math.Cos(Math.PI / 180 * (2 * Elong - SunAnom + MoonAnom)) * Ecc
        Parallax = Parallax - 0.000063 * Math.Cos(Math.PI / 180 * (2 * Elong + SunAnom - MoonAnom)) * Ecc
        Parallax = Parallax + 0.000041 * Math.Cos(Math.PI / 180 * (SunAnom + Elong)) * Ecc
        Parallax = Parallax + 0.000035 * Math.Cos(Math.PI / 180 * (2 * MoonAnom - SunAnom)) * Ecc
        Parallax = Parallax - 0.000033 * Math.Cos(Math.PI / 180 * (3 * MoonAnom - 2 * Elong))
        Parallax = Parallax - 0.00003 * Math.Cos(Math.PI / 180 * (MoonAnom + Elong))
        Parallax = Parallax - 0.000029 * Math.Cos(Math.PI / 180 * (2 * ArgLat - 2 * Elong))
        Parallax = Parallax - 0.000029 * Math.Cos(Math.PI / 180 * (2 * MoonAnom + SunAnom)) * Ecc
        Parallax = Parallax + 0.000026 * Math.Cos(Math.PI / 180 * (2 * Elong - 2 * SunAnom)) * Ecc * Ecc
        Parallax = Parallax - 0.000023 * Math.Cos(Math.PI / 180 * (2 * ArgLat - 2 * Elong + MoonAnom))
        Parallax = Parallax + 0.000019 * Math.Cos(Math.PI / 180 * (4 * Elong - SunAnom - MoonAnom)) * Ecc

        'obliquity of the ecliptic
        Obliquity = 23.4392911

        ' 2. Convert from Ecliptic Polar to Equatorial Coordinates 

        Dim x As Object = Math.Sin(EclLong * Math.PI / 180) * Math.Cos(Obliquity * Math.PI / 180) - Math.Tan(EclLat * Math.PI / 180) * Math.Sin(Obliquity * Math.PI / 180)
        ' x and y are handed separately to Atan2 rather than divided. This way y = 0, which
        ' happens when EclLong is 90 or 270 degrees, causes no division by zero. The obliquity is
        ' a fixed value and is not computed from Centuries.
        Dim y As Object = Math.Cos(EclLong * Math.PI / 180)

        'Resulting coordinates need to be converted to degrees, then hours for RA
        Moon_RA = Range(57.29577951308232 * Atan2(x, y)) / 15
        ' The declination is the arcsine of the standard ecliptic-to-equatorial expression. It
        ' stays in degrees and is not passed through Range.
        Moon_DEC = 57.29577951308232 * Math.Asin(Math.Sin(EclLat * Math.PI / 180) * Math.Cos(Obliquity * Math.PI / 180) + Math.Cos(EclLat * Math.PI / 180) * Math.Sin(Obliquity * Math.PI / 180) * Math.Sin(EclLong * Math.PI / 180))

        ' 3. Calculate Parallax
        'Convert the geocentric position to the topocentric position of the observing site.

        'local hour angle of the Moon
        HourAngle = Range(360 * GST(LDate) + Site_Longitude - 15 * Moon_RA)

        'geocentric latitude of the site and its distance from the centre of the Earth
        Dim GeoLat As Object = Math.Atan(0.99664719 * Math.Tan(Site_Latitude * Math.PI / 180))
        RhoSin = 0.99664719 * Math.Sin(GeoLat) + Site_Altitude * 0.3148 * Math.Sin(Site_Latitude * Math.PI / 180) / (6378.14 * 1000)

        RhoCos = Math.Cos(GeoLat) + Site_Altitude * 0.3148 * Math.Cos(Site_Latitude * Math.PI / 180) / (6378.14 * 1000)

        'Adjust the RA for parallax

        DeltaRA = 57.29577951308232 * Atan2(-RhoCos * Math.Sin(Parallax * Math.PI / 180) * Math.Sin(HourAngle * Math.PI / 180), Math.Cos(Moon_DEC * Math.PI / 180) - RhoCos * Math.Sin(Parallax * Math.PI / 180) * Math.Cos(HourAngle * Math.PI / 180))

        ' Dividing by 15 converts the degree shift to hours. Moon_RA is not passed through Range
        ' again, so it can sit slightly outside the range Range produced.
        Moon_RA = Moon_RA + DeltaRA / 15

        'Adjust the Declination for parallax

        Moon_DEC = 57.29577951308232 * Atan2((Math.Sin(Moon_DEC * Math.PI / 180) - RhoSin * Math.Sin(Parallax * Math.PI / 180)) * Math.Cos(DeltaRA * Math.PI / 180), Math.Cos(Moon_DEC * Math.PI / 180) - RhoCos * Math.Sin(Parallax * Math.PI / 180) * Math.Cos(HourAngle * Math.PI / 180))

        ' 4. Get Moon Rise / Set / Transit
        ' Noon is used as the Julian date center so that the date corresponds better to the
        ' evening sunset date when setting in order to observe the moon.

        Moon_Transit = Range(15 * (Moon_RA + Site_TimeZone + DST) - Site_Longitude - 360 * GST(Int(LDate) + 0.5))

        Dim Pd As Object = -0.00218 - Math.Sin(Site_Latitude * Math.PI / 180) * Math.Sin(Moon_DEC * Math.PI / 180)
        Dim Pe As Object = Math.Cos(Site_Latitude * Math.PI / 180) * Math.Cos(Moon_DEC * Math.PI / 180)

        ' Pe is zero when the site latitude or the Moon's declination is ±90 degrees. This branch
        ' avoids dividing by it.
        If Pe = 0 Then
            'no rise or set can be computed
            Moon_Rise = -1 'code for never up
            Moon_Set = -1  'code for never up
            ' Every branch divides Moon_Transit by 360, so callers always receive a fraction of a
            ' day for the transit, even when rise and set are -1.
            Moon_Transit = Moon_Transit / 360
        Else

            ' A ratio outside -1..1 has no Math.Acos value. Any such ratio, whatever the sign of
            ' Pd, gives -1 for both Moon_Rise and Moon_Set.
            If Math.Abs(Pd / Pe) > 1 Then
                'moon never rises or sets
                Moon_Rise = -1 'code for never up
                Moon_Set = -1  'code for never up
                Moon_Transit = Moon_Transit / 360
            Else

                ' HourAngle is reused here for the half-arc between transit and rise or set, in
                ' degrees. For example, Pd / Pe = 0 gives Acos = π / 2, which is 90 degrees or 6
                ' hours.
                HourAngle = 57.29577951308232 * Math.Acos(Pd / Pe)

                ' Rise and set must use Moon_Transit while it is still in degrees, so Moon_Transit
                ' is divided by 360 only after them. Example: transit 180 and arc 90 give
                ' Moon_Rise = 90 / 360 = 0.25, Moon_Set = 270 / 360 = 0.75 and Moon_Transit = 0.5.
                Moon_Rise = Range(Moon_Transit - HourAngle) / 360
                Moon_Set = Range(Moon_Transit + HourAngle) / 360
                Moon_Transit = Moon_Transit / 360
            End If
        End If

        'convert the arguments to radians
        Elong = Elong * Math.PI / 180
        ' The conversion happens only after the rise and set code, because every earlier use of
        ' these variables expects degrees. ArgLat is left in degrees because the phase code does
        ' not use it.
        SunAnom = SunAnom * Math.PI / 180
        MoonAnom = MoonAnom * Math.PI / 180

        'Next, calculate the phase angle of the Moon, the angle between the Earth and Sun
        'with the Moon at the vertex, and from it the illuminated fraction of the disc.
        PhaseAngle = 180 - Elong * 180 / Math.PI - 6.289 * Math.Sin(MoonAnom)
        PhaseAngle = PhaseAngle + 2.1 * Math.Sin(SunAnom)
        PhaseAngle = PhaseAngle - 1.274 * Math.Sin(2 * Elong - MoonAnom)
        PhaseAngle = PhaseAngle - 0.658 * Math.Sin(2 * Elong)
        PhaseAngle = PhaseAngle - 0.214 * Math.Sin(2 * MoonAnom)
        PhaseAngle = PhaseAngle - 0.112 * Math.Sin(Elong)
        ' Maps the phase angle to the lit fraction of the disc. A phase angle of 0 gives (1 + 1) /
        ' 2 = 1, 90 gives 0.5, and 180 gives 0. Near new Moon Elong is close to 0, so the phase
        ' angle is near 180 and Moon_Illum is near 0.
        Moon_Illum = (1 + Math.Cos(PhaseAngle * Math.PI / 180)) / 2
    End Sub

End Class
End Namespace
