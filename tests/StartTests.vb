''' <summary>
''' Tests the program's start: the default Main shows tonight's targets, and a later start on a
''' second Main picks the newest profile, or writes a Default one when none exists. StartAgain shows
''' a new Main so its Load runs as a fresh start would. That start changes shared state such as
''' Criteria and the session date, so each test that calls it saves the date first and calls PutBack
''' in its Finally.
''' </summary>
Public Class StartTests
    <Fact> Public Sub MainLoadShowsTonightsTargets()
        Dim M = Setup.Main()
        Assert.Equal("Unlicensed * For Evaluation Only *", M.Registration)
        Assert.True(M.Objects.N_Obj > 0)
        Assert.Equal(M.Objects.DSOO(0).Id, M.Label1.Text)
        Assert.Equal(M.Objects.N_Obj & " targets meet your criteria", M.ListStatus.Text)
        Assert.Equal("Page 1 of 1", M.PageStatus.Text)
    End Sub

    ' A later start (Main_Load on a second Main) opens the profile saved last.
    <Fact> Public Sub NewestProfileIsPickedAtStart()
        Dim M = Setup.Main(), D = My.Forms.Session.SessDate, F = Path.Combine(Setup.Navigator, "Profiles", "Newer.xml")
        Dim N As CCDNavigator.Main = Nothing
        Try
            M.ProfileName = "Newer" : Criteria.MinSize = 60 : M.Export(F)
            ' Dating Newer.xml a minute ahead makes it later than every other profile, even one
            ' written in the same clock tick.
            File.SetLastWriteTime(F, Now.AddMinutes(1))
            N = StartAgain()
            Assert.Equal("Newer", N.ProfileName)
            Assert.Equal(60.0, Criteria.MinSize)
        Finally
            File.Delete(F) : PutBack(N, D)
        End Try
    End Sub

    <Fact> Public Sub DefaultProfileIsWrittenWhenThereIsNone()
        Setup.Main()
        Dim D = My.Forms.Session.SessDate, P = Path.Combine(Setup.Navigator, "Profiles"), Kept = P & ".kept"
        Dim N As CCDNavigator.Main = Nothing
        ' The real Profiles folder is moved aside and an empty one put in its place, so the start
        ' finds no profile at all.
        Directory.Move(P, Kept) : Directory.CreateDirectory(P)
        Try
            N = StartAgain()
            Assert.Equal("Default", N.ProfileName)
            Assert.Equal(N.Folder_Sessions, N.SaveFileFolder)
            Assert.True(File.Exists(Path.Combine(P, "Default.xml")))
        Finally
            ' The new folder must be deleted before the move back, since Directory.Move throws if
            ' the destination already exists.
            Directory.Delete(P, True) : Directory.Move(Kept, P) : PutBack(N, D)
        End Try
    End Sub

    ' Stored RA/Dec carry the offsets 1.35792468, 1.07377404, 0.22132212 ... by row.
    <Fact> Public Sub CatalogueCoordinatesLoseTheirRowOffsets()
        Setup.Main()
        Dim C As New Catalog
        C.Import("The Advanced Imager Catalog.xml")
        Assert.Equal("M31", C.DSOO(0).Id) : Assert.Equal(0.712306, C.DSOO(0).RA, 5) : Assert.Equal(41.269167, C.DSOO(0).DC, 5)
        Assert.Equal("NGC253", C.DSOO(1).Id) : Assert.Equal(0.792528, C.DSOO(1).RA, 5) : Assert.Equal(-25.288333, C.DSOO(1).DC, 5)
        Assert.Equal("M33", C.DSOO(2).Id) : Assert.Equal(1.564139, C.DSOO(2).RA, 5) : Assert.Equal(30.66, C.DSOO(2).DC, 5)
    End Sub

    ' Runs the program's start again on a second Main, as the next start would.
    Friend Shared Function StartAgain() As CCDNavigator.Main
        Dim N As New CCDNavigator.Main
        N.Show()
        ' Lets the window messages queued by Show run before the test reads the form.
        Application.DoEvents()
        Return N
    End Function

    ' Closes the second Main and loads the Default profile, site, camera and night back.
    Friend Shared Sub PutBack(ByVal N As CCDNavigator.Main, ByVal D As Date)
        ' N is Nothing when StartAgain threw, so there is nothing to close.
        If N IsNot Nothing Then N.Close()
        Dim M = Setup.Main()
        ' Re-importing the Default profile, site and camera undoes whatever the second Main's
        ' start loaded into the shared settings.
        M.Import(M.Folder_Profiles & "Default.xml")
        My.Forms.Observatory.Import(M.Folder_Sites & My.Forms.Observatory.ObsName & ".xml")
        My.Forms.Camera.Import(M.Folder_Cameras & My.Forms.Camera.CamName & ".xml")
        My.Forms.Session.SessDate = D
        My.Forms.Session.Init()
        M.SetupWindow()
    End Sub
End Class
