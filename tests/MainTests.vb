' The main window's jobs (J1-J21) through its own handlers on the default instances. Find and Dark
' Cycle Dates ask through an InputBox, Load/Save Profile As through file dialogs, and About and
' Help > Content open modal windows, so those tests call what the handler calls after the prompt.
Imports System.Linq
Imports System.Reflection

Public Class MainTests
    ' Raises a control's event as a user's click or scroll would.
    Friend Shared Sub Raise(ByVal C As Object, ByVal EventName As String, ByVal E As EventArgs)
        C.GetType().GetMethod("On" & EventName, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(C, {E})
    End Sub

    <Fact> Public Sub PagesAndTooltipsShowTheTargets()
        Dim M = Setup.Main(), O = M.Objects, N = O.N_Obj
        Try
            For i = N To 29 : O.DSOO(i) = O.DSOO(i Mod N) : Next
            O.N_Obj = 30
            M.RowLast.PerformClick()
            Assert.Equal("Page 2 of 2", M.PageStatus.Text)
            Assert.Equal(O.DSOO(29).Id, M.Label1.Text) : Assert.False(M.Label2.Visible)
            M.PagePosn.Value = 4 : Raise(M.PagePosn, "Scroll", New ScrollEventArgs(ScrollEventType.ThumbPosition, 4))
            Assert.Equal("Page 1 of 2", M.PageStatus.Text)
            Assert.Equal(O.DSOO(4).Id, M.Label1.Text) : Assert.Equal(O.DSOO(28).Id, M.Label25.Text)
            M.RowFirst.PerformClick()
            Dim T = O.DSOO(0)
            Assert.Equal(T.Id & vbNewLine & "   Available for " & T.Duration.ToHrAndMin & vbNewLine & "   From " & T.From.ToHM & vbNewLine & "   Until " & T.Until.ToHM & vbNewLine & "   Transit " & T.Transit.ToHM & vbNewLine & "Click for more details", M.ToolTip1.GetToolTip(M.PictureBox1))
            Assert.NotNull(M.PictureBox1.Image)
        Finally
            M.SetupWindow()
        End Try
    End Sub

    ' Each button sorts by its own key and is the only one lit.
    <Fact> Public Sub SortButtonsOrderByTheirKey()
        Dim M = Setup.Main(), O = M.Objects
        Try
            For Each B In {M.SortByID, M.SortByAvailability, M.SortBySize, M.SortByTransit, M.SortByPrecedence}
                B.PerformClick()
                For i = 1 To O.N_Obj - 1
                    Dim A = O.DSOO(i - 1), Z = O.DSOO(i)
                    Select Case B.Text
                        Case "ID" : Assert.True(A.CatName < Z.CatName OrElse (A.CatName = Z.CatName AndAlso A.CatNum <= Z.CatNum))
                        Case "Availability" : Assert.True(A.Duration >= Z.Duration)
                        Case "Size" : Assert.True(A.Size >= Z.Size)
                        Case "Transit" : Assert.True(A.Transit <= Z.Transit)
                        Case "Precedence" : Assert.True(A.From < Z.From OrElse (A.From = Z.From AndAlso A.Until <= Z.Until))
                    End Select
                Next
                Assert.Equal(O.DSOO(0).Id, M.Label1.Text)
                Assert.Equal(1, B.Parent.Controls.Cast(Of Control).Count(Function(X) X.BackColor = M.ButtonHiLite))
                Assert.Equal(M.ButtonHiLite, B.BackColor)
            Next
        Finally
            M.SetupWindow()
        End Try
    End Sub

    ' A thumbnail opens its Viewer in the next slot; a second click raises that one.
    <Fact> Public Sub ThumbnailOpensItsViewerOnce()
        Dim M = Setup.Main()
        Try
            M.CloseAll()
            Raise(M.PictureBox2, "Click", EventArgs.Empty)
            Dim V = M.Cascade(0)
            Assert.Equal(M.Objects.DSOO(1).Id, V.DRO.ID) : Assert.Equal(1, M.NextPane)
            Raise(M.PictureBox2, "Click", EventArgs.Empty)
            Assert.Same(V, M.Cascade(0)) : Assert.Equal(1, M.NextPane) : Assert.True(V.Visible)
            Raise(M.PictureBox1, "Click", EventArgs.Empty)
            Assert.Equal(M.Objects.DSOO(0).Id, M.Cascade(1).DRO.ID)
            For I As Integer = 1 To 2 ' once its Viewer is closed, each click opens a live one
                M.Cascade((M.NextPane + M.NCascade - 1) Mod M.NCascade).Close()
                Raise(M.PictureBox1, "Click", EventArgs.Empty)
                V = M.Cascade((M.NextPane + M.NCascade - 1) Mod M.NCascade)
                Assert.True(V.DRO.ID = M.Objects.DSOO(0).Id AndAlso V.Visible AndAlso Not V.IsDisposed)
            Next
        Finally
            M.CloseAll()
        End Try
    End Sub

    ' Answers each InputBox with the next entry from a timer, as a user would type it, and closes
    ' any other modal window (ViewPlan). A box keeps its own entry, given again while it is still up,
    ' so a tick that comes before it takes the click, or while it closes, cannot pass its entry on.
    Private Shared Function Answer(ByVal ParamArray Entries() As String) As Timer
        Dim Q As New Queue(Of String)(Entries), T As New Timer With {.Interval = 100}, Given As New Dictionary(Of Form, String)
        AddHandler T.Tick, Sub()
                               For Each F As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                   If F.IsDisposed OrElse Not (F.Modal AndAlso F.Visible) Then Continue For
                                   Dim B = F.Controls.OfType(Of TextBox).FirstOrDefault()
                                   If B Is Nothing OrElse (Q.Count = 0 And Not Given.ContainsKey(F)) Then F.Close() : Continue For
                                   If Not Given.ContainsKey(F) Then Given(F) = Q.Dequeue()
                                   B.Text = Given(F) : F.AcceptButton.PerformClick()
                               Next
                           End Sub
        T.Start()
        Return T
    End Function

    ' Find tries the exact ID, then an alias, then part of an alias; an unknown ID gets the PopUp.
    <Fact> Public Sub FindTriesIdThenAliasThenPartOfAnAlias()
        Dim M = Setup.Main(), T = Answer("m 51", "ngc 3031", "Orion Neb", "zz99")
        Try
            M.CloseAll()
            For Each Id In {"M51", "M81", "M42"}
                M.FindToolStripMenuItem.PerformClick()
                Assert.Equal(Id, M.Cascade((M.NextPane + M.NCascade - 1) Mod M.NCascade).DRO.ID)
                Assert.Equal(Id, M.Label1.Text)
            Next
            M.FindToolStripMenuItem.PerformClick()
            Assert.Equal("zz99 not found", My.Forms.PopUp.Message.Text)
        Finally
            T.Stop() : M.CloseAll()
        End Try
    End Sub

    ' Dark Cycle Dates refuses a non-number and writes the text and calendar for a number.
    <Fact> Public Sub DarkCycleDatesWritesTextAndCalendar()
        Dim M = Setup.Main(), F = M.Folder_Sessions & "Dark Cycle @ " & My.Forms.Observatory.ObsName
        Dim T = Answer("abc", "2")
        Try
            M.AnnualDarkCycleToolStripMenuItem.PerformClick()
            Assert.False(File.Exists(F & ".txt"))
            M.AnnualDarkCycleToolStripMenuItem.PerformClick()
            Assert.Contains(" - ", File.ReadAllText(F & ".txt"))
            Assert.Contains("BEGIN:VEVENT", File.ReadAllText(F & ".vcal"))
        Finally
            T.Stop() : File.Delete(F & ".txt") : File.Delete(F & ".vcal")
        End Try
    End Sub

    <Fact> Public Sub CloseAllClosesViewersAndFavorites()
        Dim M = Setup.Main()
        M.CloseAll() : M.ShowPix(0)
        Dim V = M.Cascade(0), F = My.Forms.Favorites
        F.Show()
        M.CloseAllToolStripMenuItem.PerformClick()
        Assert.True(V.IsDisposed) : Assert.True(F.IsDisposed) : Assert.Equal(0, M.NextPane)
    End Sub

    ' Save Profile writes Profiles\<name>.xml; Load reads it with Import.
    <Fact> Public Sub SavedProfileIsReadBack()
        Dim M = Setup.Main(), F = Path.Combine(Setup.Navigator, "Profiles", "MainTests.xml"), Name = M.ProfileName, Size = Criteria.MinSize
        Try
            M.ProfileName = "MainTests" : Criteria.MinSize = 61
            M.SaveProfileToolStripMenuItem.PerformClick()
            M.ProfileName = Name : Criteria.MinSize = Size
            Assert.True(M.Import(F))
            Assert.Equal("MainTests", M.ProfileName) : Assert.Equal(61.0, Criteria.MinSize)
        Finally
            File.Delete(F) : M.ProfileName = Name : Criteria.MinSize = Size
        End Try
    End Sub

    ' What Dark Cycle Dates runs for each lunation: the next moonless nights, one VEVENT each.
    <Fact> Public Sub DarkCycleFindsTheNextMoonlessNights()
        Setup.Main()
        Dim S = My.Forms.Session, D = S.SessDate
        Try
            S.SessDate = #12/15/2026# : Moon.VcalFile = ""
            Assert.Equal(FormatDateTime(#1/4/2027#, DateFormat.ShortDate) & " - " & FormatDateTime(#1/8/2027#, DateFormat.ShortDate), Moon.DarkCycle())
            Assert.Equal(5, Split(Moon.VcalFile, "BEGIN:VEVENT").Length - 1)
            Assert.Equal("20270104T180959", CCDNavigator.Format.VcalDateTime(#1/4/2027#, (18 * 3600 + 9 * 60 + 59.7) / 86400)) ' seconds are cut, never 60
            Assert.Equal(#12/15/2026#, S.SessDate)
        Finally
            S.SessDate = D
        End Try
    End Sub

    ' Dark (-3) only when the Moon is down from dark start to dark end.
    <Fact> Public Sub DarkNightNeedsTheMoonDownAllNight()
        Setup.Main()
        Dim S = My.Forms.Session, D = S.SessDate
        Try
            S.SessDate = #1/7/2027# : Assert.Equal(-3.0, CDbl(Moon.Get_Lunar_Session()))
            S.SessDate = #12/24/2026# : Assert.Equal(-2.0, CDbl(Moon.Get_Lunar_Session()))
            S.SessDate = #1/10/2027# : Assert.InRange(CDbl(Moon.Get_Lunar_Session()), S.DarkStart, 1.0)
            S.SessDate = #1/3/2027# : Assert.InRange(CDbl(Moon.Get_Lunar_Session()), 1.0, S.DarkEnd)
        Finally
            S.SessDate = D
        End Try
    End Sub

    ' At latitude 52 the midsummer sun never reaches -18 degrees; that night alone uses a raised angle,
    ' and is dark from about 00:19 to 01:44.
    <Fact> Public Sub ASummerNightFarNorthIsShortAndLeavesTheSitesTwilightAngle()
        Setup.Main()
        Dim S = My.Forms.Session, O = My.Forms.Observatory, D = S.SessDate, Kept As Double() = {O.Latitude, O.TwilAng}
        Try
            O.Latitude = 52 : S.SessDate = #12/15/2026# : S.Init()
            Dim Winter As Double = S.DarkStart
            S.SessDate = #6/21/2026#
            Assert.InRange(S.DarkEnd - S.DarkStart, 1 / 24, 2 / 24)
            S.SessDate = #12/15/2026#
            Assert.Equal(Winter, S.DarkStart)
        Finally
            O.Latitude = Kept(0) : O.TwilAng = Kept(1) : S.SessDate = D : S.Init()
        End Try
    End Sub

    ' The Viewer's moon is the session night's own: on 15 Dec 2026 at the Default site a Moon lit
    ' 37-39 % sets near 22:48, and the chart's Moon.EL puts it up at 22:15 and down at 23:30; after
    ' midnight it follows the next morning's Moon.
    <Fact> Public Sub MoonIsTheSessionNightsOwn()
        Setup.Main()
        Dim S = My.Forms.Session, D = S.SessDate
        Try
            S.SessDate = #12/15/2026#
            Assert.InRange(CDbl(Moon.Get_Lunar_Session()) * 24, 22.5, 23.1)
            Assert.InRange(Moon.Illum, 0.35, 0.42)
            Assert.True(Moon.EL(22.25 / 24) > 0 And Moon.EL(23.5 / 24) < 0)
            S.SessDate = #1/3/2027# ' rises at 05:02 the next morning
            Assert.True(Moon.EL(1 + 4.5 / 24) < 0 And Moon.EL(1 + 5.5 / 24) > 0)
        Finally
            S.SessDate = D
        End Try
    End Sub

    ' About's Splash (opened modeless here) shows the version and the registration; a click closes it.
    <Fact> Public Sub SplashShowsVersionAndRegistration()
        Dim M = Setup.Main(), Sp = My.Forms.Splash
        Sp.Show()
        Assert.Equal("Version " & M.ApVersion, Sp.GUI_VERSION.Text)
        Assert.Equal("Unlicensed * For Evaluation Only *", Sp.Registration.Text)
        Raise(Sp, "Click", EventArgs.Empty)
        Assert.True(Sp.IsDisposed)
    End Sub

    ' Only favourites transiting in the dark are listed; with none the notice stays shut.
    <Fact> Public Sub FavoritesNoticeListsWhatTransitsInTheDark()
        Dim M = Setup.Main(), S = My.Forms.Session, D = S.SessDate
        Try
            S.SessDate = #12/15/2026# : M.CheckFavs()
            Assert.Equal("2 Favorites available on " & S.SessDate, My.Forms.Favorites.Text)
            Assert.Equal("M31" & vbNewLine & "M42" & vbNewLine, My.Forms.Favorites.Message.Text)
            My.Forms.Favorites.Close()
            S.SessDate = #6/15/2027# : M.CheckFavs()
            Assert.False(My.Forms.Favorites.Visible)
        Finally
            S.SessDate = D : My.Forms.Favorites.Close()
        End Try
    End Sub

    ' Exit stores the position and Auto updates in the profile; the next start uses both.
    <Fact> Public Sub ExitSavesPositionAndAutoUpdatesForTheNextStart()
        Setup.Main()
        Dim D = My.Forms.Session.SessDate, F = Path.Combine(Setup.Navigator, "Profiles", "Default.xml")
        Dim N As CCDNavigator.Main = Nothing, Saved = File.ReadAllBytes(F)
        Try
            N = StartTests.StartAgain()
            N.Location = New Point(123, 77)
            N.AutoUpdatesToolStripMenuItem.PerformClick()
            GetType(CCDNavigator.Main).GetMethod("OnApplicationExit", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(N, {N, EventArgs.Empty})
            N = StartTests.StartAgain()
            Assert.Equal(New Point(123, 77), N.Location)
            Assert.False(N.AutoUpdatesToolStripMenuItem.Checked)
        Finally
            File.WriteAllBytes(F, Saved) : StartTests.PutBack(N, D)
        End Try
    End Sub
End Class
