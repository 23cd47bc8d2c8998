' The Session dialog's jobs, through Session, PlanClass, CamObj and CameraEdit as the program joins them,
' on the shipped catalogue, the Default camera and site, and the night of 15 Dec 2026. The dialog is shown
' modeless; each test empties the session and puts the date and camera settings back.
Imports System.Linq
Imports System.Reflection

Public Class SessionTests
    Implements IDisposable

    Private ReadOnly S As Session
    Private ReadOnly Cam As Camera
    Private ReadOnly Saved As Object()

    Public Sub New()
        Setup.Main()
        S = My.Forms.Session
        Cam = My.Forms.Camera
        Saved = {S.SessDate, Cam.Acquisition}
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        S.CloseAllToolStripMenuItem.PerformClick()
        S.Hide()
        Cam.Acquisition = Saved(1)
        S.SessDate = Saved(0)
        S.Init()
    End Sub

    ' A session of the given shipped targets, added as the Viewer's Add To Session does.
    Private Sub Plan(ByVal ParamArray Ids() As String)
        S.SessDate = #12/15/2026#
        S.Init()
        Dim C As New Catalog
        C.Import(Chooser.NameAIC & ".xml")
        For Each Id As String In Ids
            For K As Integer = 0 To C.N_Obj - 1
                If C.DSOO(K).Id = Id Then Assert.True(S.Add(C.DSOO(K)))
            Next
        Next
        S.Show()
    End Sub

    ' Runs one of a form's own event handlers, as its control would.
    Private Shared Sub Run(ByVal F As Object, ByVal Handler As String)
        F.GetType().GetMethod(Handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(F, {Nothing, EventArgs.Empty})
    End Sub

    Private Function Cams(ByVal I As Integer) As CamObj
        Return S.Cameras(S.Targets.DSOO(I).CamIndex)
    End Function

    ' A Viewer per target in Main's ring of panes (12 targets wrap it), 5 thumbnails a page, the chart.
    <Fact> Public Sub SessionLoadOpensTheTargetsAndDrawsThePage()
        Plan("M31", "M33", "M45", "M1", "M42", "NGC2244", "M81", "3C273", "M51", "M57", "M27", "NGC7000")
        S.CloseAllToolStripMenuItem.PerformClick()
        Run(S, "Session_Load")
        Dim M = My.Forms.Main
        Assert.Equal(S.Targets.DSOO(11).Id, M.Cascade(1).DRO.Id)
        Assert.Equal("12 targets - Page 1 of 3", S.ListStatus.Text)
        Assert.Equal({S.Targets.DSOO(0).Id, S.Targets.DSOO(4).Id}, {S.Label1.Text, S.Label5.Text})
        Assert.NotNull(S.PictureBox5.Image)
        Assert.Contains(S.Chart1.Series("Target0").Points, Function(P) P.Y = 5)
        Assert.Contains(S.Chart1.Series("Moon").Points, Function(P) P.Y = 0)
        Assert.Equal({S.SessDur.ToHrAndMin, S.DarkStart.ToLTUT, S.DarkEnd.ToLTUT}, {S.SessTime.Text, S.T1.Text, S.T5.Text})
        S.CloseAllToolStripMenuItem.PerformClick()
        Assert.False(M.Cascade(1).Visible)
    End Sub

    ' First/Previous/Next/Last page by fives; a thumbnail opens its target's Viewer.
    <Fact> Public Sub PagesAndThumbnailsOpenTargets()
        Plan("M31", "M33", "M45", "M1", "M42", "NGC2244", "M81", "3C273", "M51", "M57", "M27", "NGC7000")
        S.RowLast.PerformClick()
        Assert.Equal({"12 targets - Page 3 of 3", S.Targets.DSOO(10).Id}, {S.ListStatus.Text, S.Label1.Text})
        Assert.Equal(My.Forms.Main.HiLiteColor, S.Label1.BackColor)
        S.PageUp.PerformClick()
        Assert.Equal(S.Targets.DSOO(5).Id, S.Label1.Text)
        S.PageDown.PerformClick() : S.PageDown.PerformClick()
        Assert.Equal(S.Targets.DSOO(10).Id, S.Label1.Text)
        S.RowFirst.PerformClick()
        S.CloseAllToolStripMenuItem.PerformClick()
        Run(S, "PictureBox2_Click")
        Assert.Contains(My.Forms.Main.Cascade, Function(V) TypeOf V Is Viewer AndAlso V.DRO.Id = S.Targets.DSOO(1).Id AndAlso V.Visible)
        Assert.Equal(My.Forms.Main.HiLiteColor, S.Label2.BackColor)
    End Sub

    ' P3 and the chaining underneath: a count spinner sets the count, trims an overrun back inside the
    ' target's window, and the next target starts where this one ends; Cycles does the same for Shuffle.
    <Fact> Public Sub FrameCountsTrimToTheWindowAndRechain()
        Plan("M31", "M33", "M1")
        S.FCT0.Value = 5
        Assert.Equal(5, Cams(0).Filter(0).Count)
        Assert.Equal(Cams(0).ExposeUntil, Cams(1).ExposeFrom, 9)
        S.FCT0.Value = 40
        Assert.InRange(Cams(0).ExposeUntil, 0, S.Targets.DSOO(0).Until)
        Cams(0).Filter(0).Count += 1
        Assert.True(Cams(0).ExposeUntil > S.Targets.DSOO(0).Until)
        Cams(0).Filter(0).Count -= 1
        Cams(0).SeqType = "Shuffle"
        Cams(0).SetLRGB(0.05)
        S.CycleCount.Value = 50
        Assert.InRange(Cams(0).ExposeUntil, 0, S.Targets.DSOO(0).Until)
        Assert.True(Cams(0).SeqCycles > 2)
        Assert.Equal(Cams(0).ExposeUntil, Cams(1).ExposeFrom, 9)
    End Sub

    ' After the arrows change counts, switching targets puts each target's own counts into the boxes'
    ' Values, which the arrows step from.
    <Fact> Public Sub CountBoxesHoldTheShownTargetsCounts()
        Plan("M31", "M33", "M1")
        For T As Integer = 0 To 2
            Run(S, "PictureBox" & (T + 1) & "_Click")
            S.FCT1.UpButton() : S.FCT2.DownButton()
            For I As Integer = 0 To 9
                Assert.Equal(Cams(T).Filter(I).Count, CInt(CType(S.Controls.Find("FCT" & I, True)(0), NumericUpDown).Value))
            Next
        Next
    End Sub

    ' Override Start Time pins the current target's start; StartDelay moves it within its window
    ' and after the previous start; the previous target is cut to end by the pinned start.
    <Fact> Public Sub OverrideStartTimePinsTheStart()
        Plan("M31", "M33", "M1")
        Run(S, "PictureBox2_Click")
        S.UseStartDelay.Checked = True : Run(S, "UseStartDelay_CheckedChanged")
        Assert.True(Cams(1).DelayStartTime)
        Dim Pin As Double = Cams(1).ExposeFrom + 6 * S.StartDelay.Increment
        For I As Integer = 1 To 6 : S.StartDelay.UpButton() : Next ' the arrows, as Mono raises them: ValueChanged only
        Assert.Equal(Pin, Cams(1).ExposeFrom, 9)
        Assert.StartsWith("Start at ", S.UseStartDelay.Text)
        Assert.Equal(Cams(1).ExposeUntil, Cams(2).ExposeFrom, 9)
        S.StartDelay.Value = 0.5 ' a typed time
        Assert.Equal(Math.Max(S.Targets.DSOO(1).From, Cams(0).ExposeFrom), Cams(1).ExposeFrom, 9)
        Assert.InRange(Cams(0).ExposeUntil, 0, Cams(1).ExposeFrom)
        S.UseStartDelay.Checked = False : Run(S, "UseStartDelay_CheckedChanged")
        Assert.False(Cams(1).DelayStartTime)
    End Sub

    ' The Exposure dialog's OK writes bin, exposure and sequence into the target's camera, which then
    ' refills to the same end time as Session's Exposure button does.
    <Fact> Public Sub ExposureOkRefillsToTheSameEnd()
        Plan("M31", "M33", "M1")
        Dim E = My.Forms.CameraEdit, T = Cams(1), Zero As Double = T.ExposeUntil
        E.TCam = T
        For I As Integer = 0 To 9
            CType(E.Controls.Find("FltrBin" & I, True)(0), NumericUpDown).Value = T.Filter(I).Bin
            CType(E.Controls.Find("FltrExp" & I, True)(0), NumericUpDown).Value = T.Filter(I).Secs
        Next
        E.FltrExp0.Value = 300 : E.GuiSeqType.Text = "Shuffle" : E.GuiInitSeries.Text = "LRGB"
        Run(E, "OK_Button_Click")
        Assert.Equal(DialogResult.OK, E.DialogResult)
        Assert.Equal({"300", "Shuffle"}, {CStr(T.Filter(0).Secs), T.SeqType})
        T.SetLRGB(Zero - T.ExposeFrom)
        Assert.InRange(T.ExposeUntil, Zero - T.TimeUsed / T.SeqCycles, Zero)
        Assert.Equal(3, T.Filter(0).Count)
        E.FltrExp1.Value = 6000 : E.EqualsButton.PerformClick() ' doubled, held at the 10000 s maximum
        Assert.Equal({6000D, 10000D, 10000D}, {E.FltrExp3.Value, E.FltrExp6.Value, E.FltrExp9.Value})
    End Sub

    ' The plan text has the header, the night, and per target its start, transit, place and series,
    ' a Shuffle target (its Sequence set in the Exposure dialog) as well as the Staircase ones after it.
    <Fact> Public Sub PlanTextListsTargetsAndSeries()
        Plan("M31", "M33", "M1")
        Cams(0).SeqType = "Shuffle"
        S.CreatePlan()
        Dim Txt As String = S.Plan.ExportText, L = S.Plan.List(0)
        Assert.StartsWith("CCDNavigator Version " & My.Forms.Main.ApVersion & vbTab & vbTab & "Unlicensed", Txt)
        Assert.Contains("3 targets for " & #12/15/2026#.ToShortDateString & " using Default CCD", Txt)
        Assert.Contains("Dark Start " & S.DarkStart.ToLTUT & "   Dark End " & S.DarkEnd.ToLTUT, Txt)
        Assert.Contains("M31 Starts at " & L.StartTime.ToLTUT & " Transits at " & L.Transit.ToLTUT & vbCrLf & vbTab & "RA = " & L.RA.ToRA & "   DEC = " & L.DC.ToDEC & "   PA = 0.0", Txt)
        Assert.Contains(vbTab & "Unguided operation" & vbCrLf & vbTab & "Shuffle sequence repeats 1 times:" & vbCrLf & vbTab & vbTab & "L filter for 10 frames of 600.00 secs Binned 1x1" & vbCrLf & vbTab & vbTab & "R filter", Txt)
        Assert.Contains("M33 Starts at ", Txt)
        Assert.Contains(vbTab & "Staircase sequence is:" & vbCrLf & vbTab & vbTab & "L filter for 6 frames", Txt)
    End Sub

    ' The staircase sorts the series by priority, mirrors them around the top one (L) and shifts frames
    ' until the middle of the L block is within a frame of the transit.
    <Fact> Public Sub StaircaseCentresThePeakOnTransit()
        Plan("M45")
        S.CreatePlan()
        Dim L = S.Plan.List(0), Names As String = "", Before As Double = 0
        For I As Integer = 0 To L.NSeries - 1 : Names &= L.Series(I).Filter : Next
        Assert.Equal("GBLBGR", Names)
        Dim Over As Double = 1 + Camera.Overhead / 100, Colour As Double = (600 + Cam.Download2x2) * Over
        For I As Integer = 0 To 1 : Before += L.Series(I).Count * Colour : Next
        Dim Middle As Double = L.StartTime + (Before + L.Series(2).Count * (600 + Cam.Download1x1) * Over / 2) / 86400
        Assert.InRange((Middle - L.Transit) * 86400, -Colour, Colour)
    End Sub

    ' Each acquisition setting's file lines for a known plan; the .log is always the plan text.
    <Fact> Public Sub ExportWritesEachAcquisitionFormat()
        Plan("M31", "M33", "M1")
        S.CreatePlan()
        Dim D As String = Path.Combine(Path.GetTempPath(), "SessionTests"), N As String = Path.Combine(D, "Plan")
        Directory.CreateDirectory(D)
        Try
            Dim P = S.Plan, M31 = S.Plan.List(0)
            Cam.Acquisition = "CCDAP" : P.Export(N)
            Assert.Equal(P.ExportText & vbCrLf, File.ReadAllText(N & ".log"))
            Dim X As New DataSet
            X.ReadXml(N & ".xml", XmlReadMode.ReadSchema)
            Dim R = X.Tables(0).Rows
            Assert.Equal(12, R.Count)
            Assert.Equal({M31.StartDate.ToShortDateString, "18:12", "0", "M31", FormatNumber(M31.RA, 8), "0.0", "1", "0", "L", "600", "1", "10"}, _
                         {R(0)("STARTDATE"), R(0)("STARTTIME"), R(0)("TARGET"), R(0)("ID"), R(0)("RA"), R(0)("ANGLE"), R(0)("REPEAT"), R(0)("FRAME"), R(0)("FILTER"), R(0)("EXPOSURE"), R(0)("BINNING"), R(0)("COUNT")})
            Assert.Equal({#12/16/2026#.ToShortDateString, "00:53", "2", "M1", "3", "R", "2", "3"}, _
                         {R(11)("STARTDATE"), R(11)("STARTTIME"), R(11)("TARGET"), R(11)("ID"), R(11)("FRAME"), R(11)("FILTER"), R(11)("BINNING"), R(11)("COUNT")})
            Assert.False(X.Tables(0).Columns.Contains("GUIDE"))

            Cam.Acquisition = "ACP" : P.Export(N)
            Dim A = File.ReadAllLines(N & ".txt")
            Assert.Equal("#waituntil 1, " & #12/15/2026# & " 23:12  ; date and time in UTC", A(0))
            Assert.Equal({"#interval 600", "#binning 1", "#repeat 10", "#posang 0.0", "#filter L", "M31" & vbTab & M31.RA.ToRA & vbTab & M31.DC.ToDEC}, A.Skip(2).Take(6).ToArray())
            Assert.Equal("#waituntil 1, " & #12/16/2026# & " 05:53  ; date and time in UTC", A(52))

            Cam.Acquisition = "MaximDL" : P.Export(N)
            Assert.Equal({"1,X,0,0,1,600,1,10", "2,X,3,0,2,600,2,3", "3,X,2,0,3,600,2,3", "4,X,1,0,4,600,2,3", "Order,1", "Delay,5", "StartDelay,0", "LockRepeat,0", "LockScript,0", "RepeatAll,0", "ScriptAll,"""""}, _
                         File.ReadAllLines(N & "-M31.seq"))
            Assert.True(File.Exists(N & "-M33.seq") And File.Exists(N & "-M1.seq"))
        Finally
            Directory.Delete(D, True)
        End Try
    End Sub

    ' Export through its menu: the plan is written under the path the file dialog gives ("/" under Mono),
    ' and that folder is kept for the next export.
    <Fact> Public Sub ExportMenuWritesIntoTheChosenFolder()
        Plan("M31")
        Dim M = My.Forms.Main, Folder = M.SaveFileFolder, D = Path.Combine(Path.GetTempPath(), "SessionExport")
        Dim T As New Timer With {.Interval = 100}
        AddHandler T.Tick, Sub()
                               Dim F = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(W) W.Modal AndAlso W.Visible)
                               If F IsNot Nothing Then CameraSiteTests.Pick(F, Path.Combine(D, "Plan.txt"))
                           End Sub
        Directory.CreateDirectory(D)
        Cam.Acquisition = "ACP"
        Try
            T.Start()
            S.ExportToolStripMenuItem2.PerformClick()
            Assert.True(File.Exists(Path.Combine(D, "Plan.txt")))
            Assert.Equal(D & Path.DirectorySeparatorChar, M.SaveFileFolder)
        Finally
            T.Stop() : Directory.Delete(D, True)
            M.SaveFileFolder = Folder : M.Export(M.Folder_Profiles & M.ProfileName & ".xml")
        End Try
    End Sub

    ' The camera slots are not handed back, so a night's 31st add still gets one.
    <Fact> Public Sub AddTakesCameraSlotsPastThirty()
        Plan("M31")
        Dim D = S.Targets.DSOO(0)
        For I As Integer = 1 To 30
            S.Remove(D)
            Assert.True(S.Add(D))
        Next
        Assert.Equal(30, S.Targets.DSOO(0).CamIndex)
    End Sub

    ' P10-P13: Targets > Save writes Targets\<ids>.xml, Load adds each target back, Clear empties the list,
    ' Initialize Frame Counts spreads the dark time evenly and chains the targets.
    <Fact> Public Sub TargetListsSaveLoadClearAndInitialize()
        Plan("M31", "M33", "M1")
        Dim F As String = My.Forms.Main.Folder_Targets & "M31 M33 M1"
        Try
            S.Export(F)
            S.Targets.N_Obj = 0
            Assert.True(S.Import(F & ".xml"))
            Assert.Equal({"M31", "M33", "M1"}, {S.Targets.DSOO(0).Id, S.Targets.DSOO(1).Id, S.Targets.DSOO(2).Id})
            File.WriteAllText(F & "B.xml", New System.Text.RegularExpressions.Regex("<RA>[^<]*</RA>").Replace(File.ReadAllText(F & ".xml"), "<RA>x</RA>", 1))
            S.Targets.N_Obj = 0
            Assert.True(S.Import(F & "B.xml")) ' the row that cannot be read is left out
            Assert.Equal({"M33", "M1"}, {S.Targets.DSOO(0).Id, S.Targets.DSOO(1).Id})
            S.Targets.N_Obj = 0
            Assert.True(S.Import(F & ".xml"))
            Assert.Equal("3 targets - Page 1 of 1", S.ListStatus.Text)
            Assert.Contains(S.Chart1.Series("Transit").Points, Function(P) P.Y = 5) ' M31 transits inside its window
            Cams(1).Filter(0).Count = 0
            S.InitializeToolStripMenuItem.PerformClick()
            Dim Dx As Double = (S.DarkEnd - S.SessStart) / 3
            Assert.InRange(Cams(1).TimeUsed, 0.5 * Dx, Dx)
            Assert.Equal(Cams(0).ExposeUntil, Cams(1).ExposeFrom, 9)
            S.ClearToolStripMenuItem1.PerformClick()
            Assert.Equal(0, S.Targets.N_Obj)
            Assert.Equal("0 targets", S.ListStatus.Text)
        Finally
            File.Delete(F & ".xml") : File.Delete(F & "B.xml")
        End Try
    End Sub

    ' SetLRGB fills a span with LRGB frames (about 3 L to each colour), trimming to what fits; Shuffle
    ' fills with whole cycles; ZERO fills nothing.
    <Fact> Public Sub SetLRGBFillsTheSpanBySeries()
        Dim C As New CamObj
        C.Init()
        C.SetLRGB(0.25)
        Dim L = C.Filter(0).Count, Colour = C.Filter(1).Count
        Assert.InRange(C.TimeUsed, 0.25 - (600 + Cam.Download1x1) * (1 + Camera.Overhead / 100) / 86400, 0.25)
        Assert.Equal({Colour, Colour}, {C.Filter(2).Count, C.Filter(3).Count})
        Assert.InRange(L, 3 * Colour - 3, 3 * Colour + 3)
        Assert.Equal(0, C.Filter(4).Count)
        C.SeqType = "Shuffle"
        C.SetLRGB(0.25)
        Assert.Equal({3, 1, 1, 1}, {C.Filter(0).Count, C.Filter(1).Count, C.Filter(2).Count, C.Filter(3).Count})
        Assert.Equal(Math.Floor(0.25 / C.TimeUsed * C.SeqCycles), C.SeqCycles)
        C.InitialSeries = "ZERO"
        C.SetLRGB(0.25)
        Assert.Equal(0.0, C.TimeUsed)
    End Sub
End Class
