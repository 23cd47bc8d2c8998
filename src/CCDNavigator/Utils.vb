Imports System.Math
Imports System.Security.Cryptography
Namespace CCDNavigator
''' <summary>
''' Astronomy, file-name and start-up helpers used across the program, unqualified or as Utils.X.
''' RA is in hours and DC in degrees throughout.
''' </summary>
Public Module Utils

    Public Const PI As Double = Math.PI

    'Bright stars for Slew via Star (Catalogs\Stars.xml) and constellation centres (Catalogs\Constellations.xml)
    Public N_Stars As Integer
    Public Star() As Star_Class
    Public N_Constellations As Integer
    Public Constellations() As Constellation_Class

#Region "Astronomy"
    ' Daylight saving in hours (1 or 0): from the second Sunday of March until the first Sunday of
    ' November, and 0 all year when the site does not use DST.
    Public Function DST(ByVal S_Date As Date) As Double
        If Not Observatory.UseDST Then Return 0
        Dim SD As Date = DateSerial(Year(S_Date), 3, 8), ED As Date = DateSerial(Year(S_Date), 11, 1)
        SD = SD.AddDays((7 - SD.DayOfWeek) Mod 7)
        ED = ED.AddDays((7 - ED.DayOfWeek) Mod 7)
        Return IIf(S_Date.Date >= SD And S_Date.Date < ED, 1, 0)
    End Function

    ' Julian date of a date and time; 1 Jan 2000 12:00 gives 2451545.0 and a date alone ends in .5.
    Public Function JD(ByVal S_Date As Date) As Double
        Return S_Date.ToOADate + 2415018.5
    End Function

    ' Greenwich sidereal time as a fraction of a revolution, so 0.25 is 90 degrees or 6 hours.
    Public Function GST(ByVal JDate As Double) As Double
        Dim TU As Double = (JDate - 2451545) / 36525
        Return Range(280.46061837 + 360.98564736629 * (JDate - 2451545) + 0.000387933 * TU * TU - TU * TU * TU / 38710000) / 360
    End Function

    ' Precesses J2000 RA and DEC to S_Date at the annual rates 3.074s + 1.338s sin(RA) tan(DEC) in
    ' RA and 20.07" cos(RA) in DEC. Returns (0) = RA, (1) = DEC.
    Public Function Precess(ByVal S_Date As Date, ByVal RA As Double, ByVal DEC As Double) As Object()
        Dim DT As Double = (JD(S_Date) - 2451545) / 365.25
        Dim M1 As Double = (3.074 + 1.338 * Sin(15 * RA * PI / 180) * Tan(DEC * PI / 180)) * DT
        Dim M2 As Double = 15 * 1.338 * Cos(15 * RA * PI / 180) * DT
        Return New Object() {Range(15 * RA + M1 / 240) / 15, DEC + M2 / 3600}
    End Function

    ' Adds nutation and annual aberration for Julian date JDate to RA and DEC. Returns (0) = RA,
    ' (1) = DEC. The aberration terms divide by Cos(DEC), so DEC must stay clear of +-90.
    Public Function Nutate(ByVal JDate As Double, ByVal RA As Double, ByVal DEC As Double) As Object()
        Dim t, L, MM, S, N, ekl, NuRA, EE, NuDec, DeltaRA, Ecc, L1, M1, D1, Ome, A, R As Double
        R = PI / 180
        A = 15 * RA * R
        ' Julian centuries from JD 2415020 (1900 Jan 0.5)
        t = (JDate - 2415020) / 36525
        L = Range(279.6967 + 36000.7689 * t + 0.000303 * t * t)
        D1 = Range(270.4342 + 481267.8831 * t - 0.001133 * t * t)
        MM = Range(358.4758 + 35999.0498 * t - 0.00015 * t * t)
        M1 = Range(296.1046 + 477198.8491 * t + 0.009192 * t * t)
        Ome = Range(259.1833 - 1934.142 * t + 0.002078 * t * t)
        'Nutation in longitude, arcseconds
        NuRA = -(17.2327 + 0.01737 * t) * Sin(Ome * R) - (1.2729 + 0.00013 * t) * Sin(2 * L * R) + 0.2088 * Sin(2 * Ome * R) _
            - 0.2037 * Sin(2 * D1 * R) + (0.1261 - 0.00031 * t) * Sin(MM * R) + 0.0675 * Sin(M1 * R) _
            - (0.0497 - 0.00012 * t) * Sin((2 * L + MM) * R) - 0.0342 * Sin((2 * D1 - Ome) * R) - 0.0261 * Sin((2 * D1 + M1) * R) _
            + 0.0214 * Sin((2 * L - MM) * R) - 0.0149 * Sin((2 * L - 2 * D1 + M1) * R) + 0.0124 * Sin((2 * L - Ome) * R) + 0.0114 * Sin((2 * D1 - M1) * R)
        'Nutation in obliquity, arcseconds
        EE = (9.21 + 0.00091 * t) * Cos(Ome * R) + (0.5522 - 0.00029 * t) * Cos(2 * L * R) - 0.0904 * Cos(2 * Ome * R) _
            + 0.0884 * Cos(2 * D1 * R) + 0.0216 * Cos((2 * L + MM) * R) + 0.0183 * Cos((2 * D1 - Ome) * R) _
            + 0.0113 * Cos((2 * D1 + M1) * R) - 0.0093 * Cos((2 * L - MM) * R) - 0.0066 * Cos((2 * L - Ome) * R)
        ekl = (23.452294 - 0.0130125 * t - 0.00000164 * t * t + 0.000000503 * t * t * t + 0.00256 * Cos(Ome * R)) * R
        L1 = (1.91946 - 0.004789 * t - 0.000014 * t * t) * Sin(MM * R) + (0.020094 - 0.0001 * t) * Sin(2 * MM * R) + 0.000293 * Sin(3 * MM * R)
        Ecc = 0.016708634 - 0.000042037 * t - 0.0000001267 * t * t
        N = (102.93735 + 1.71946 * t + 0.00046 * t * t) * R
        ' Sun's true longitude is the mean longitude L plus the equation of centre L1
        S = (L + L1) * R
        DeltaRA = NuRA * (Cos(ekl) + Sin(ekl) * Sin(A) * Tan(DEC * R)) - EE * Cos(A) * Tan(DEC * R)
        NuDec = NuRA * Sin(ekl) * Cos(A) + EE * Sin(A)
        'Annual aberration, with the eccentricity term about the perihelion longitude N
        DeltaRA += 20.49552 * (-(Cos(A) * Cos(S) * Cos(ekl) + Sin(A) * Sin(S)) + Ecc * (Cos(A) * Cos(N) * Cos(ekl) + Sin(A) * Sin(N))) / Cos(DEC * R)
        NuDec += 20.49552 * (-(Cos(S) * Cos(ekl) * (Tan(ekl) * Cos(DEC * R) - Sin(A) * Sin(DEC * R)) + Cos(A) * Sin(DEC * R) * Sin(S)) _
            + Ecc * (Cos(N) * Cos(ekl) * (Tan(ekl) * Cos(DEC * R) - Sin(A) * Sin(DEC * R)) + Cos(A) * Sin(DEC * R) * Sin(N)))
        ' Arcseconds: 54000 make 1 hour of RA, 3600 make 1 degree
        Return New Object() {Range(15 * RA + DeltaRA / 3600) / 15, DEC + NuDec / 3600}
    End Function

    ' Reduces x to 0 up to 360 degrees.
    Public Function Range(ByVal x As Double) As Double
        Return ((x Mod 360) + 360) Mod 360
    End Function

    ' Angle of the point (x, y) in radians, -pi to pi. Note the order y, x.
    Public Function Atan2(ByVal Y As Double, ByVal X As Double) As Double
        Return Math.Atan2(Y, X)
    End Function

    ' Separation of two points in degrees.
    Public Function PosDX(ByVal RA1 As Double, ByVal DC1 As Double, ByVal RA2 As Double, ByVal DC2 As Double) As Double
        Return Acos(Min(1, Sin(DC1 * PI / 180) * Sin(DC2 * PI / 180) + Cos(DC1 * PI / 180) * Cos(DC2 * PI / 180) * Cos((RA2 - RA1) * 15 * PI / 180))) * 180 / PI
    End Function

    ' Position angle of point 2 seen from point 1 in degrees, 0 to 360 from north through east.
    Public Function PosPA(ByVal RA1 As Double, ByVal DC1 As Double, ByVal RA2 As Double, ByVal DC2 As Double) As Double
        Dim DA As Double = (RA2 - RA1) * 15 * PI / 180
        Return Range(Math.Atan2(Sin(DA), Cos(DC1 * PI / 180) * Tan(DC2 * PI / 180) - Sin(DC1 * PI / 180) * Cos(DA)) * 180 / PI)
    End Function

    ' RA in hours of the point DX arcmin from (RA, DC) at position angle PA + 180 degrees, so that
    ' (RA, DC) lies about PA from it.
    Public Function PosRA(ByVal RA As Double, ByVal DC As Double, ByVal DX As Double, ByVal PA As Double) As Double
        Dim D As Double = -DX / 60 * PI / 180, P As Double = PA * PI / 180, C As Double = DC * PI / 180
        Return Range(15 * RA + Math.Atan2(Sin(P) * Sin(D) * Cos(C), Cos(D) - Sin(C) * Sin(PosDC(RA, DC, DX, PA) * PI / 180)) * 180 / PI) / 15
    End Function

    ' DC in degrees of the point DX arcmin from (RA, DC) at position angle PA + 180 degrees.
    Public Function PosDC(ByVal RA As Double, ByVal DC As Double, ByVal DX As Double, ByVal PA As Double) As Double
        Dim D As Double = -DX / 60 * PI / 180, C As Double = DC * PI / 180
        Return Asin(Sin(C) * Cos(D) + Cos(C) * Sin(D) * Cos(PA * PI / 180)) * 180 / PI
    End Function
#End Region

#Region "Files and start-up"
    ' Thumbnail path Catalogs\...\Name.jpg to its stored name: the same folder and the encrypted Name
    Public Function CryptName(ByVal FilePath As String) As String
        Dim i As Integer = FilePath.LastIndexOf("\") + 1, j As Integer = FilePath.LastIndexOf(".")
        If j < i Then j = FilePath.Length
        Return FilePath.Substring(0, i) & Encrypt(FilePath.Substring(i, j - i), "YesNowIsTheTimeToTryCCDNavigator", True) & ".jpg"
    End Function

    ' TripleDES/ECB keyed by the MD5 of Key (UseHash) or its first 24 bytes
    Private Function Cipher(ByVal Key As String, ByVal UseHash As Boolean) As TripleDES
        Dim K() As Byte = System.Text.Encoding.UTF8.GetBytes(Key)
        If UseHash Then K = MD5.Create.ComputeHash(K) Else ReDim Preserve K(23)
        Cipher = TripleDES.Create
        Cipher.Key = K
        Cipher.Mode = CipherMode.ECB
    End Function

    ' Base64 with "_" for "/", so the result also serves as a file name
    Public Function Encrypt(ByVal Txt As String, ByVal Key As String, ByVal UseHash As Boolean) As String
        Dim B() As Byte = System.Text.Encoding.UTF8.GetBytes(Txt)
        Return Convert.ToBase64String(Cipher(Key, UseHash).CreateEncryptor.TransformFinalBlock(B, 0, B.Length)).Replace("/", "_")
    End Function

    ' Text that Encrypt did not make (such as a placeholder key) gives ""
    Public Function Decrypt(ByVal Txt As String, ByVal Key As String, ByVal UseHash As Boolean) As String
        Try
            Dim B() As Byte = Convert.FromBase64String(Txt.Replace("_", "/"))
            Return System.Text.Encoding.UTF8.GetString(Cipher(Key, UseHash).CreateDecryptor.TransformFinalBlock(B, 0, B.Length))
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ' Reports an event (EXPIRED, UPDATED, TNSDNLD); there is nowhere to send it, so it is only traced
    Public Sub Notify(ByVal Code As String)
        Trace.WriteLine("CCDNavigator: " & Code)
    End Sub

    ' Pauses while keeping the windows painted
    Public Sub Wait(ByVal Seconds As Double)
        Dim Done As Date = Now.AddSeconds(Seconds)
        While Now < Done
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ' Rows of the first table of a DataSet XML file with schema; none when the file is missing
    Private Function ReadRows(ByVal XMLName As String) As DataRowCollection
        Dim DS As New DataSet
        Try
            DS.ReadXml(XMLName, XmlReadMode.ReadSchema)
            Return DS.Tables(0).Rows
        Catch ex As Exception
            Return New DataTable().Rows
        End Try
    End Function

    ' Columns by position: SAO (name TheSky6 finds), RA, DC, Mag; numbers en-US
    Public Sub LoadStarsXML(ByVal XMLName As String)
        Dim Rows As DataRowCollection = ReadRows(XMLName)
        N_Stars = Rows.Count
        ReDim Star(N_Stars - 1)
        For i As Integer = 0 To N_Stars - 1
            Star(i) = New Star_Class
            With Star(i)
                .SAO = Rows(i)(0)
                .RA = Val(Rows(i)(1))
                .DC = Val(Rows(i)(2))
                .Mag = Val(Rows(i)(3))
            End With
        Next
    End Sub

    ' Columns by position: Tag (IAU abbreviation as in the Constellation dialog), RA, DC of the centre
    Public Sub LoadConstellationsXML(ByVal XMLName As String)
        Dim Rows As DataRowCollection = ReadRows(XMLName)
        N_Constellations = Rows.Count
        ReDim Constellations(N_Constellations - 1)
        For i As Integer = 0 To N_Constellations - 1
            Constellations(i) = New Constellation_Class
            With Constellations(i)
                .Tag = Rows(i)(0)
                .RA = Val(Rows(i)(1))
                .DC = Val(Rows(i)(2))
            End With
        Next
    End Sub
#End Region

End Module

Public Class Star_Class
    Public SAO As String
    Public RA As Double
    Public DC As Double
    Public Mag As Double
End Class

Public Class Constellation_Class
    Public Tag As String
    Public RA As Double
    Public DC As Double
End Class
End Namespace
