' Holds one deep-sky object's catalogue data and works out, for the current session and site, when
' it can be observed, where it is in the sky, and when it stands opposite the Sun. Init computes
' the transit, start and end times as fractions of a day and caches them. The From, Transit, Until
' and Duration properties rerun Init whenever NotValid is set, so callers set NotValid after
' changing session, site or criteria. AZ and EL precess the stored coordinates to the session date
' before using the hour angle.
Imports System.Math
Namespace CCDNavigator
Public Class DSO
#Region "Fields"
    ' Banner Fields
    Public Id As String
    Public CatName As String
    Public CatNum As Long
    Public Aliases As String
    Public Type As String
    Public Descr As String
    Public Cnstln As String
    Public RA As Double
    Public DC As Double
    Public PA As Double
    Public X_RA, X_DC As Double
    Public Size, Mag As Double
    Public GuideStar As String
    Public GuideMag As Double
    Public Photo, Credit As String
    ' Private Fields 
    Public CamIndex As Integer
    Public NotValid As Boolean
    Private LocalFrom, LocalTransit, LocalUntil, LocalDuration As Double
#End Region
#Region "Functions"
    Public Function Init() As Double
        ' RA, zone and DST hours are turned into degrees, longitude and the sidereal angle (GST
        ' times 360) are subtracted, and the result is divided by 360 to give transit as a day
        ' fraction.
        LocalTransit = (15 * (RA + Observatory.Zone + Utils.DST(Session.SessDate)) - _
            Observatory.Longitude - 360 * Utils.GST(Session.JDate)) / 360
        ' Whole days are added until transit is at least 0.5 (noon), so it falls in the coming
        ' night; for example, -0.2 becomes 0.8.
        While LocalTransit < 0.5 : LocalTransit += 1 : End While
        If (LocalTransit > 1) And (LocalTransit < 1 + Utils.DST(Session.SessDate) / 24) _
            Then LocalTransit -= 1 / 366.24
        Dim C, Hmax, cosHmax As Double
        ' C and cosHmax are the two parts of cos H = (sin h - sin lat sin dec) / (cos lat cos
        ' dec). Here h is MinElev when all criteria apply, otherwise the horizon.
        C = Sin(IIf(Criteria.UseAllCriteria, Criteria.MinElev, 0) * PI / 180) - _
            Sin(Observatory.Latitude * PI / 180) * Sin(DC * PI / 180)
        cosHmax = Cos(Observatory.Latitude * PI / 180) * _
            Cos(DC * PI / 180)
        ' If the object's culmination altitude does not clear the limit, From and Until are left
        ' unchanged.
        If Observatory.Latitude >= 0 Then
            If (90 + DC - Observatory.Latitude) > IIf(Criteria.UseAllCriteria, Criteria.MinElev, 0) Then
                ' When |C| < |cosHmax| the object crosses the limit, and Hmax is the half-arc in
                ' degrees; Hmax 90 gives 0.25 day on each side of transit. Otherwise the whole
                ' dark period is used.
                If Abs(C) < Abs(cosHmax) Then
                    Hmax = 180 / PI * Acos(C / cosHmax)
                    LocalFrom = LocalTransit - Hmax / 360
                    LocalUntil = LocalTransit + Hmax / 360
                Else
                    LocalFrom = Session.DarkStart
                    LocalUntil = Session.DarkEnd
                End If
            End If
        ElseIf (90 - DC + Observatory.Latitude) > IIf(Criteria.UseAllCriteria, Criteria.MinElev, 0) Then
            If Abs(C) < Abs(cosHmax) Then
                Hmax = 180 / PI * Acos(C / cosHmax)
                LocalFrom = LocalTransit - Hmax / 360
                LocalUntil = LocalTransit + Hmax / 360
            Else
                LocalFrom = Session.DarkStart
                LocalUntil = Session.DarkEnd
            End If
        End If
        ' The window is clamped to session start and dark end. If no time is left, Duration is 0
        ' and From and Until collapse to the transit time.
        LocalFrom = IIf(LocalFrom < Session.SessStart, Session.SessStart, LocalFrom)
        LocalUntil = IIf(LocalUntil > Session.DarkEnd, Session.DarkEnd, LocalUntil)
        LocalDuration = IIf(LocalUntil - LocalFrom > 0, LocalUntil - LocalFrom, 0)
        LocalFrom = IIf(LocalDuration > 0, LocalFrom, LocalTransit)
        LocalUntil = IIf(LocalDuration > 0, LocalUntil, LocalTransit)
        PA = Camera.InitPA
        NotValid = False
    End Function
    Public ReadOnly Property From() As Double
        Get
            If NotValid Then Init()
            Return LocalFrom
        End Get
    End Property
    Public ReadOnly Property Transit() As Double
        Get
            If NotValid Then Init()
            Return LocalTransit
        End Get
    End Property
    Public ReadOnly Property Until() As Double
        Get
            If NotValid Then Init()
            Return LocalUntil
        End Get
    End Property
    Public ReadOnly Property Duration() As Double
        Get
            If NotValid Then Init()
            Return LocalDuration
        End Get
    End Property
    ''' <summary>
    ''' LT is a local-time day fraction; zone and DST hours are removed to reach the Julian date
    ''' used for sidereal time.
    ''' </summary>
    Public Function AZ(ByVal LT) As Double
        Dim CRA, CDC, GHA, DEC As Double
        Dim Coordinates(2) As Object
        Coordinates = Utils.Precess(Session.SessDate, RA, DC)
        CRA = Coordinates(0)
        CDC = Coordinates(1)
        ' The hour angle is the sidereal angle plus longitude minus RA in degrees, wrapped by
        ' Utils.Range.
        GHA = Utils.Range(360 * Utils.GST(Session.JDate + LT - Observatory.Zone / 24 - _
            (Utils.DST(Session.SessDate) / 24)) + _
            Observatory.Longitude - 15 * CRA)
        DEC = 180 / PI * Utils.Atan2(Sin(GHA * PI / 180), _
            (Cos(GHA * PI / 180) * Sin(Observatory.Latitude * PI / 180) - _
            Tan(CDC * PI / 180) * Cos(Observatory.Latitude * PI / 180)))
        Return DEC
    End Function
    Public Function EL(ByVal LT) As Double
        Dim CRA, CDC, GHA, ELEV As Double
        Dim Coordinates(2) As Object
        Coordinates = Utils.Precess(Session.SessDate, RA, DC)
        CRA = Coordinates(0)
        CDC = Coordinates(1)
        GHA = Utils.Range(360 * Utils.GST(Session.JDate + LT - Observatory.Zone / 24 - _
            (Utils.DST(Session.SessDate) / 24)) + _
            Observatory.Longitude - 15 * CRA)
        ' Standard altitude formula: sin h = sin lat sin dec + cos lat cos dec cos H.
        ELEV = 180 / PI * Asin(Sin(Observatory.Latitude * PI / 180) * Sin(CDC * PI / 180) + _
            Cos(Observatory.Latitude * PI / 180) * Cos(CDC * PI / 180) * Cos(GHA * PI / 180))
        Return ELEV
    End Function
    Public Function Opposition() As Date
        Dim Min As Double
        Dim Anchor As Date
        Dim IDate As Date
        Anchor = CDate("1/1/2009")
        ' Min starts at 24 hours, so any closer table entry replaces it. The 366 daily SunOppRA
        ' values are read as days from the anchor date.
        Min = 24
        For Dday As Integer = 0 To 365
            If Abs(Sun.SunOppRA(Dday) - RA) < Min Then
                IDate = DateAdd(DateInterval.Day, Dday, Anchor)
                Min = Abs(Sun.SunOppRA(Dday) - RA)
            End If
        Next Dday
        ' The best date is moved forward a year at a time until it is no earlier than the session
        ' date.
        Do While DateTime.Compare(IDate, Session.SessDate) < 0
            IDate = DateAdd(DateInterval.Year, 1, IDate)
        Loop
        Return IDate
    End Function
#End Region
End Class
End Namespace
