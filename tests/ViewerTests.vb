' The Viewer window's jobs (V1-V9) through its own handlers, on shipped objects and the night of 15 Dec
' 2026. EzGuide's dialog is modal, so a timer clicks its buttons while AutoSelect waits in ShowDialog.
' Each test puts back the session, camera, favourites file and TheSky6 stand-ins it changed.
Imports System.Collections.Generic
Imports System.Linq

''' <summary>
''' xUnit makes a new instance for each test and calls Dispose after it, so every test starts on the
''' same session night and leaves everything restored.
''' </summary>
Public Class ViewerTests
    Implements IDisposable

    Private ReadOnly S As Session
    Private ReadOnly Cam As Camera
    ''' <summary>
    ''' The session date comes first, then nine camera settings; Dispose reads them back by index,
    ''' so both lists must keep the same order.
    ''' </summary>
    Private ReadOnly Saved As Object()
    Private ReadOnly FavFile As String = Path.Combine(Setup.Navigator, "Catalogs", "Favorites.xml")
    Private ReadOnly Favs As Byte()

    Public Sub New()
        Setup.Main()
        S = My.Forms.Session
        Cam = My.Forms.Camera
        Saved = {S.SessDate, Cam.GuidingMode, Cam.FOVI, Cam.Radius, Cam.Angle, Cam.Rotator, Cam.RefMagBright, Cam.RefMagFaint, Cam.FOV.X, Cam.FOV.Y}
        Favs = File.ReadAllBytes(FavFile)
        S.SessDate = #12/15/2026#
        S.Init()
        Cam.FOVI = "FOVI 1"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        File.WriteAllBytes(FavFile, Favs)
        TheSky6.DataWizard.Stars.Clear()
        TheSky6.RASCOMTele.IsConnected = 0
        Cam.GuidingMode = Saved(1) : Cam.FOVI = Saved(2) : Cam.Radius = Saved(3) : Cam.Angle = Saved(4) : Cam.Rotator = Saved(5)
        Cam.RefMagBright = Saved(6) : Cam.RefMagFaint = Saved(7) : Cam.FOV.X = Saved(8) : Cam.FOV.Y = Saved(9)
        S.SessDate = Saved(0)
        S.Init()
        My.Forms.Main.CloseAll()
    End Sub

    ' A shipped AIC object, as the grid hands it to a new Viewer.
    Private Shared Function Obj(ByVal Id As String) As DSO
        Dim C As New Catalog
        C.Import(Chooser.NameAIC & ".xml")
        For K As Integer = 0 To C.N_Obj - 1
            If C.DSOO(K).Id = Id Then Return C.DSOO(K)
        Next
        Return Nothing
    End Function

    Private Shared Function Open(ByVal D As DSO) As Viewer
        Dim V As New Viewer
        V.Launch(D)
        Return V
    End Function

    ' A star DX arcmin from D at position angle PA (small offsets), as the DataWizard lists it.
    Private Shared Function StarAt(ByVal Name As String, ByVal D As DSO, ByVal DX As Double, ByVal PA As Double, ByVal Mag As Double) As TheSky6.SkyObject
        ' Flat-sky offset: Dec moves DX·cos(PA)/60 degrees, and RA moves DX·sin(PA)/60 degrees,
        ' turned into hours by /15 and widened by 1/cos(Dec), hence 900 = 60 × 15. Example: DX 30
        ' at PA 90 and Dec 24° adds 30/(900 × 0.9135) ≈ 0.0365 h of RA and no Dec.
        Dim A As Double = PA * Math.PI / 180
        Return New TheSky6.SkyObject With {.Name = Name, .Mag = Mag, .Dec = D.DC + DX * Math.Cos(A) / 60,
            .RA = D.RA + DX * Math.Sin(A) / (900 * Math.Cos(D.DC * Math.PI / 180))}
    End Function

    ' Clicks EzGuide's buttons in turn, one each time its dialog shows; then Cancel, so nothing waits
    ' forever. A message box that should not have come is closed.
    Private Shared Function Clicks(ByVal ParamArray B() As Button) As Timer
        ' The timer ticks every 100 ms, and each tick that finds EzGuide visible spends one click,
        ' so the dialog handles one button before the next is pressed.
        Dim Q As New Queue(Of Button)(B), T As New Timer With {.Interval = 100}
        AddHandler T.Tick, Sub()
                               If My.Forms.EzGuide.Visible Then
                                   If Q.Count > 0 Then Q.Dequeue().PerformClick() Else My.Forms.EzGuide.MyCancelButton.PerformClick()
                               End If
                               ' OpenForms is copied to an array first because closing a form
                               ' changes the live collection being enumerated.
                               For Each F As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                   If F.GetType().Name = "MessageBoxForm" Then F.Close()
                               Next
                           End Sub
        T.Start()
        Return T
    End Function

    Private Shared Function Pane(ByVal Click As ToolStripMenuItem) As Form
        ' The free slot is read before the click so the form the click opens can be fetched from
        ' Main.Cascade at that index.
        Dim Slot As Integer = My.Forms.Main.NextPane
        Click.PerformClick()
        Return My.Forms.Main.Cascade(Slot)
    End Function

    <Fact> Public Sub LaunchShowsTheTarget()
        Dim D = Obj("M45"), V = Open(D)
        Assert.Equal("M45", V.Text)
        Assert.Equal("M45;Pleiades;", V.Aliases.Text)
        Assert.Equal("Tau", V.Cnstln.Text)
        Assert.Equal("03:47:24.0", V.RA.Text)
        Assert.Equal(D.Transit.ToLTUT, V.Transit.Text)
        Assert.Equal("Open Cluster", V.Type.Text)
        Assert.Equal(80, V.Chart1.Series("Target").Points.Count)
        Assert.EndsWith(" degs from M45", V.MoonInfo.Text)
        Assert.NotNull(V.TargetImage.Image)
        Assert.Equal("Image courtesy of NASA SkyView", V.PhotoCredit.Text)
        Assert.Equal("FOV 181.5' x 121.0'", V.ThumbSize.Text)
        Assert.Equal("Add To Session", V.Plan_Button.Text)
        Assert.Equal("Add To Favorites", V.FAV_Button.Text)
        V.Close()
    End Sub

    <Fact> Public Sub AddToSessionFramesUnguidedAndClosesTheViewer()
        Dim D = Obj("M45"), V = Open(D), E = My.Forms.EzGuide
        ' GuidingMode is not set here, so the unguided title checked below relies on the camera
        ' mode stored before the test; Restart, Preview and Continue are queued in that order.
        Using Clicks(E.RestartButton2, E.PreviewButton, E.ContinueButton)
            V.Plan_Button.PerformClick()
        End Using
        Assert.True(S.IsInPlan(D))
        Assert.True(V.IsDisposed)
        Assert.Equal("FOVI 1 Using Unguided Operation", E.Text)
        Dim P As DSS = My.Forms.Main.Cascade(My.Forms.Main.NextPane)
        Assert.Equal("M45", P.DRO.Id)
    End Sub

    <Fact> Public Sub CancelLeavesTheTargetOutAndTheViewerOpen()
        Dim D = Obj("M45"), V = Open(D)
        Using Clicks(My.Forms.EzGuide.MyCancelButton)
            V.Plan_Button.PerformClick()
        End Using
        Assert.False(S.IsInPlan(D))
        Assert.False(V.IsDisposed)
        V.Close()
    End Sub

    <Fact> Public Sub OffAxisRingOffersBrightestFirstAndPutsTheChosenStarInTheGuideBox()
        Dim D = Obj("M45"), V = Open(D), E = My.Forms.EzGuide
        Cam.GuidingMode = "Off Axis Guided" : Cam.Rotator = False : Cam.Radius = 30 : Cam.Angle = 90
        Cam.RefMagBright = 4 : Cam.RefMagFaint = 12
        ' Expected candidates are B (mag 8) then A (mag 9). West lies opposite the 90° guider
        ' angle, Far sits at twice the 30' radius, and Faint is dimmer than RefMagFaint 12, so the
        ' count is 2.
        TheSky6.DataWizard.Stars.AddRange({StarAt("A", D, 30, 90, 9), StarAt("B", D, 33, 100, 8),
            StarAt("West", D, 30, 270, 5), StarAt("Far", D, 60, 90, 6), StarAt("Faint", D, 30, 80, 13)})
        Dim A = TheSky6.DataWizard.Stars(0)
        ' Next moves to A, Restart goes back to B, Next reaches A again, and Done keeps it.
        Using Clicks(E.NextButton, E.RestartButton, E.NextButton, E.DoneButton)
            V.Plan_Button.PerformClick()
        End Using
        Assert.Equal("Guidestar A mag 9.0 (2 of 2)", E.Text)
        Assert.True(S.IsInPlan(D))
        Assert.Equal("A", D.GuideStar)
        Assert.InRange(60 * Utils.PosDX(D.RA, D.DC, A.RA, A.Dec), 29.5, 30.5)
        Assert.InRange(Utils.PosPA(D.RA, D.DC, A.RA, A.Dec), 89, 91)
    End Sub

    ' With a rotator, Restart on an unmoved frame keeps the target where it was; Next then frames B.
    <Fact> Public Sub RotatorRestartWithoutMovingKeepsTheTarget()
        ' RA0 and DC0 keep the starting position because framing with a rotator writes the new
        ' centre into D.RA and D.DC.
        Dim D = Obj("M45"), V = Open(D), E = My.Forms.EzGuide, RA0 = D.RA, DC0 = D.DC
        Cam.GuidingMode = "Off Axis Guided" : Cam.Rotator = True : Cam.Radius = 30 : Cam.RefMagBright = 4 : Cam.RefMagFaint = 12
        TheSky6.DataWizard.Stars.AddRange({StarAt("A", D, 25, 90, 8), StarAt("B", D, 25, 270, 9)})
        Using Clicks(E.RestartButton, E.NextButton, E.DoneButton)
            V.Plan_Button.PerformClick()
        End Using
        Assert.Equal("B", D.GuideStar)
        ' B lies 25' west, so moving the target 5' east (PA 90) puts B on the 30' radius; that
        ' shift is what is checked.
        Assert.InRange(60 * Utils.PosDX(RA0, DC0, D.RA, D.DC), 4.5, 5.5)
        Assert.InRange(Utils.PosPA(RA0, DC0, D.RA, D.DC), 89, 91)
    End Sub

    ' Without a rotator, a star at PA 5 is 15 degrees from a guider angle of 350.
    <Fact> Public Sub OffAxisTakesAStarAcrossZeroDegrees()
        Dim D = Obj("M45"), V = Open(D)
        Cam.GuidingMode = "Off Axis Guided" : Cam.Rotator = False : Cam.Radius = 30 : Cam.Angle = 350
        Cam.RefMagBright = 4 : Cam.RefMagFaint = 12
        TheSky6.DataWizard.Stars.Add(StarAt("Zero", D, 30, 5, 8))
        Using Clicks(My.Forms.EzGuide.DoneButton)
            V.Plan_Button.PerformClick()
        End Using
        Assert.True(S.IsInPlan(D))
        Assert.Equal("Zero", D.GuideStar)
    End Sub

    <Fact> Public Sub GuidescopeTakesTheBrightestStarInsideTheGuideBox()
        Dim D = Obj("M45"), V = Open(D)
        ' The box half-sizes come from Radius and Angle: 30·cos 30° ≈ 26' north–south and 30·sin
        ' 30° = 15' east–west.
        Cam.GuidingMode = "Guidescope" : Cam.Radius = 30 : Cam.Angle = 30 : Cam.RefMagBright = 4 : Cam.RefMagFaint = 12
        ' The box reaches 26' north and south and 15' east and west.
        TheSky6.DataWizard.Stars.AddRange({StarAt("North", D, 20, 0, 8), StarAt("NearEast", D, 10, 90, 7), StarAt("FarEast", D, 20, 90, 6)})
        Using Clicks(My.Forms.EzGuide.ContinueButton)
            V.Plan_Button.PerformClick()
        End Using
        Assert.True(S.IsInPlan(D))
        ' North (20', mag 8) and NearEast (10', mag 7) are inside the box. FarEast is brighter at
        ' mag 6, but 20' east is beyond 15', so NearEast wins on brightness.
        Assert.Equal("NearEast", D.GuideStar)
    End Sub

    <Fact> Public Sub SessionAddRefusesRepeatsUnavailableTargetsAndMissingGuideStars()
        ' The first Add succeeds and the repeat is refused. The NotValid object at Dec −80 is
        ' refused, and M31 in off-axis mode with no stars injected gets no guide star, leaving one
        ' target.
        Assert.True(S.Add(Obj("M45")))
        Assert.False(S.Add(Obj("M45")))
        Assert.False(S.Add(New DSO With {.Id = "Low", .DC = -80, .NotValid = True}))
        Cam.GuidingMode = "Off Axis Guided"
        Assert.False(S.Add(Obj("M31")))
        Assert.Equal(1, S.Targets.N_Obj)
    End Sub

    <Fact> Public Sub RemoveFromSessionTakesTheTargetOut()
        Dim D = Obj("M45")
        S.Add(D)
        Dim V = Open(D)
        ' With the target already planned, the same button removes it and closes the viewer, with
        ' no EzGuide dialog and so no Clicks timer.
        Assert.Equal("Remove From Session", V.Plan_Button.Text)
        V.Plan_Button.PerformClick()
        Assert.False(S.IsInPlan(D))
        Assert.True(V.IsDisposed)
    End Sub

    <Fact> Public Sub FavoritesButtonAddsThenRemovesTheTarget()
        Open(Obj("M45")).FAV_Button.PerformClick()
        Assert.True(New Catalog().IsIn(Obj("M45"), "Favorites.xml"))
        Assert.StartsWith("3 Favorites", My.Forms.Favorites.Text)
        Dim V = Open(Obj("M45"))
        Assert.Equal("Remove From Favorites", V.FAV_Button.Text)
        V.FAV_Button.PerformClick()
        Assert.False(New Catalog().IsIn(Obj("M45"), "Favorites.xml"))
    End Sub

    <Fact> Public Sub PreviewAsksSkyViewForTheRotatedCameraField()
        Dim D = Obj("M45"), V = Open(D)
        ' Worked values: VCOORD is RA in degrees (3.79 h × 15 = 56.85), then Dec. ROTATION is 360
        ' − PA = 330, SFACTR is the field in degrees (30/60 and 20/60), and PIXELS keep its 3:2
        ' shape at 13.5 pixels per arcminute.
        Cam.FOV.X = 30 : Cam.FOV.Y = 20 : D.PA = 30
        Dim P As DSS = Pane(V.DSSToolStripMenuItem)
        Assert.Equal("http://skyview.gsfc.nasa.gov/cgi-bin/images?VCOORD=56.850000,24.116667&ROTATION=330.0" &
            "&SURVEY=Digitized%20sky%20Survey&RETURN=JPEG&COLTAB=B-W%20Linear&RESAMP=Interpolation&SFACTR=0.5000,0.3333&PIXELS=405,270", P.URLstring)
        V.Close()
    End Sub

    <Fact> Public Sub SimbadOpensForTheTarget()
        Dim V = Open(Obj("M45"))
        Assert.Equal("SIMBAD for M45", Pane(V.SIMBADToolStripMenuItem).Text)
        V.Close()
    End Sub

    ' M31 with M32 24' south of it: outside a 60' x 20' field at PA 0, inside once it is turned to 90.
    <Fact> Public Sub InFovListsTheDseObjectsInsideTheRotatedField()
        Dim V As New Viewer With {.DRO = New DSO With {.Id = "M31", .RA = 0.712305556, .DC = 41.269166667}}
        Cam.FOV.X = 60 : Cam.FOV.Y = 20
        ' Listed opens a fresh InFOV pane on each call, so it reflects the current DRO and PA; the
        ' grid's new-row placeholder is skipped and column 0 gives the Id.
        Dim Listed = Function() CType(Pane(V.InFOVToolStripMenuItem), InFOV).DataGridView1.Rows.Cast(Of DataGridViewRow) _
            .Where(Function(R) Not R.IsNewRow).Select(Function(R) CStr(R.Cells(0).Value)).ToArray()
        ' At PA 0 the 20' side runs north–south, reaching 10' each way, so only NGC224 at the
        ' centre is listed. At PA 90 the 60' side reaches 30' and takes in M32 at 24'.
        Assert.Equal({"NGC224"}, Listed())
        V.DRO.PA = 90
        Assert.Equal({"M32", "NGC224"}, Listed())
        V.DRO = New DSO With {.Id = "Near24h", .RA = 23.99, .DC = 41.27} ' no object at or past the window start
        Assert.Empty(Listed())
    End Sub

    <Fact> Public Sub ShowObjectCentresTheChartAndTurnsTheFovi()
        Dim D = Obj("M45"), V = Open(D)
        D.PA = 30
        V.ShowObjectToolStripMenuItem.PerformClick()
        Assert.Equal(D.RA, TheSky6.StarChart.RightAscension)
        Assert.Equal(D.DC, TheSky6.StarChart.Declination)
        Assert.Equal(30.0, CDbl(New TheSky6.MyFOVs().Property("FOVI 1", 0, 1)))
        V.Close()
    End Sub

    <Fact> Public Sub SlewDirectGoesToThePrecessedTarget()
        Dim D = Obj("M45"), V = Open(D)
        V.SlewDirectToolStripMenuItem.PerformClick()
        Dim P = Utils.Precess(S.SessDate, D.RA, D.DC)
        ' The telescope gets the position precessed to the session date and then nutated at the
        ' session's Julian date; the NotEqual check shows the catalogue RA was not sent unchanged.
        P = Utils.Nutate(S.JDate, P(0), P(1))
        Assert.Equal(CDbl(P(0)), TheSky6.RASCOMTele.dRa, 9)
        Assert.Equal(CDbl(P(1)), TheSky6.RASCOMTele.dDec, 9)
        Assert.NotEqual(D.RA, TheSky6.RASCOMTele.dRa, 3)
        V.Close()
    End Sub

    <Fact> Public Sub SlewViaStarTakesNoStarAcrossTheMeridian()
        Dim D = Obj("M45"), V = Open(D), Keep As Object() = {Utils.N_Stars, Utils.Star}
        ' H is the target's hour angle, so LST = RA + H. The star's RA, RA + H + 3·sign(H), gives
        ' it hour angle −3·sign(H): with H = +2 h the star sits at −3 h, across the meridian.
        Dim H As Double = New TheSky6.Utils().ComputeHourAngle(D.RA)
        Try
            ' Hour angle 3 h on the other side of the meridian from the target.
            Utils.Star = {New Star_Class, New Star_Class With {.SAO = "Across", .RA = D.RA + H + Math.Sign(H) * 3, .DC = D.DC}}
            Utils.N_Stars = 2
            ' dRa is set to −1 so any slew would overwrite it; still −1 afterwards means no slew
            ' was sent.
            TheSky6.RASCOMTele.dRa = -1
            Using Clicks()
                V.SlewViaStarToolStripMenuItem.PerformClick()
            End Using
            Assert.Equal(-1.0, TheSky6.RASCOMTele.dRa)
        Finally
            Utils.N_Stars = Keep(0) : Utils.Star = Keep(1)
            V.Close()
        End Try
    End Sub

    <Fact> Public Sub PositionsOnKnownPairs()
        Assert.Equal(10.0, Utils.PosDX(0, 0, 0, 10), 9)
        ' 23.5 h to 0.5 h is 1 h across 0 h, which is 15° at the equator, so the separation wraps
        ' instead of spanning 23 h; results are in degrees.
        Assert.Equal(15.0, Utils.PosDX(23.5, 0, 0.5, 0), 9)
        Assert.Equal(0.0, Utils.PosPA(0, 0, 0, 10), 9)
        Assert.Equal(90.0, Utils.PosPA(23.5, 0, 0.5, 0), 9)
        Assert.Equal(270.0, Utils.PosPA(0.5, 0, 23.5, 0), 9)
        ' PosRA and PosDC step DX arcmin from a point at PA + 180, so that the point lies at PA.
        Dim R As Double = Utils.PosRA(6, 20, 30, 90), C As Double = Utils.PosDC(6, 20, 30, 90)
        Assert.Equal(30.0, 60 * Utils.PosDX(6, 20, R, C), 6)
        Assert.Equal(270.0, Utils.PosPA(6, 20, R, C), 6)
    End Sub
End Class
