''' <summary>
''' Checks the Utils astronomy and text helpers against fixed reference values: Julian date and
''' sidereal time at JD 2451545.0, precession of one star, the daylight-saving offset toggled
''' through the Observatory form's UseDST flag, and an Encrypt/Decrypt round trip whose output must
''' be usable as a file name.
''' </summary>
Public Class UtilsTests
    <Fact> Public Sub JulianDateAndSiderealTime()
        Assert.Equal(2451545.0, Utils.JD(New Date(2000, 1, 1, 12, 0, 0)), 6)
        ' GST is multiplied by 360 to compare against degrees, so it yields a fraction of a full
        ' turn.
        Assert.Equal(280.46062, 360 * Utils.GST(2451545.0), 3)
    End Sub

    <Fact> Public Sub PrecessionOfThetaPersei()
        ' Theta Persei, J2000 2h44m11.986s +49°13'42.48", to 2028 Nov 13 (proper motion left out).
        Dim P = Utils.Precess(New Date(2028, 11, 13, 4, 33, 36), 2 + 44 / 60 + 11.986 / 3600, 49 + 13 / 60 + 42.48 / 3600)
        Assert.InRange(CDbl(P(0)), 2.76954 - 0.0003, 2.76954 + 0.0003)
        Assert.InRange(CDbl(P(1)), 49.3492 - 0.0015, 49.3492 + 0.0015)
    End Sub

    <Fact> Public Sub DaylightSavingFollowsTheSite()
        ' UseDST is shared form state, so the old value is put back in Finally even when an
        ' assertion fails.
        Dim O = My.Forms.Observatory, Old As Boolean = O.UseDST
        Try
            O.UseDST = True
            Assert.Equal(1.0, Utils.DST(New Date(2025, 7, 4)))
            Assert.Equal(0.0, Utils.DST(New Date(2025, 1, 15)))
            O.UseDST = False
            Assert.Equal(0.0, Utils.DST(New Date(2025, 7, 4)))
        Finally
            O.UseDST = Old
        End Try
    End Sub

    <Fact> Public Sub EncryptRoundTripGivesFileNames()
        For Each Name As String In {"3C273", "NGC7331", "M31"}
            Dim E As String = Utils.Encrypt(Name, "YesNowIsTheTimeToTryCCDNavigator", True)
            Assert.Equal(-1, E.IndexOfAny(Path.GetInvalidFileNameChars().Concat({"\"c, "/"c}).ToArray()))
            Assert.Equal(Name, Utils.Decrypt(E, "YesNowIsTheTimeToTryCCDNavigator", True))
        Next
        Assert.Equal("", Utils.Decrypt("<ENCRYPTED_REGISTRATION_KEY_1>", "YesNowIsTheTimeToTryCCDNavigator", True))
    End Sub
End Class
