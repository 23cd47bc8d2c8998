' Criteria, Chooser and Constellation choices as Catalog.Filter applies them, on the shipped catalogues,
' the Default site (latitude 40) and the night of 15 Dec 2026. Each test puts every choice back.
Public Class CriteriaTests
    Implements IDisposable

    ''' <summary>
    ''' These choices are Shared and outlive each test instance, so New copies them and Dispose puts
    ''' them back.
    ''' </summary>
    Private ReadOnly Saved As Object()

    Public Sub New()
        Setup.Main()
        Saved = {Criteria.MinAvail, Criteria.MinSize, Criteria.MaxSize, Criteria.MinElev, Criteria.MinMag, Criteria.UseAllCriteria, Criteria.UseDarkTransit, _
                 Chooser.CatalogChoice, Chooser.CatalogState, Chooser.ClassState, Constellation.CnstlnState, My.Forms.Session.SessDate}
        ' A fixed night keeps rising, setting and dark times, and so the kept sets, independent of
        ' the day the tests run.
        My.Forms.Session.SessDate = #12/15/2026#
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The forms are closed first, so a later My.Forms access shows a fresh form built from the
        ' restored state.
        My.Forms.Criteria.Close()
        My.Forms.Chooser.Close()
        My.Forms.Constellation.Close()
        Criteria.MinAvail = Saved(0) : Criteria.MinSize = Saved(1) : Criteria.MaxSize = Saved(2) : Criteria.MinElev = Saved(3)
        Criteria.MinMag = Saved(4) : Criteria.UseAllCriteria = Saved(5) : Criteria.UseDarkTransit = Saved(6)
        Chooser.CatalogChoice = Saved(7) : Chooser.CatalogState = Saved(8) : Chooser.ClassState = Saved(9)
        Constellation.CnstlnState = Saved(10)
        My.Forms.Session.SessDate = Saved(11)
        ' SetupWindow rebuilds Main's grid from the restored choices.
        My.Forms.Main.SetupWindow()
    End Sub

    ' Imports and filters a catalogue file as Main.SetupWindow does; gives the kept Ids as "#M31#M42#".
    Private Function Kept(Optional ByVal Name As String = Chooser.NameAIC) As String
        ' A new Catalog leaves Main's Objects untouched.
        Dim C As New Catalog
        C.Import(Name & ".xml")
        C.Filter(Name & ".xml")
        Return Ids(C)
    End Function

    Private Function Ids(ByVal C As Catalog) As String
        ' Ids starts with "#", so "#" alone means nothing was kept.
        Ids = "#"
        For K As Integer = 0 To C.N_Obj - 1 : Ids &= C.DSOO(K).Id & "#" : Next
    End Function

    <Fact> Public Sub CriteriaOkFiltersTheGrid()
        Dim F = My.Forms.Criteria, M = My.Forms.Main
        F.Show()
        F.GUI_Largest_Size.Value = 20
        F.GUI_Filter_Size.Value = 30 ' above the largest: the dialog raises the largest to match
        Assert.Equal(30D, F.GUI_Largest_Size.Value)
        ' A largest size of 999 keeps the upper limit from cutting anything.
        F.GUI_Largest_Size.Value = 999
        F.OK_Button.PerformClick()
        ' OK only stores the choices; SetupWindow refilters the grid with them.
        M.SetupWindow()
        Assert.Equal(30.0, Criteria.MinSize)
        Assert.Contains("#M31#", Ids(M.Objects))
        Assert.DoesNotContain("#NGC7331#", Ids(M.Objects)) ' 10.5'
        Assert.Equal(M.Objects.N_Obj & " targets meet your criteria", M.ListStatus.Text)
    End Sub

    <Fact> Public Sub NewSessionDateRefiltersTheGrid()
        Dim F = My.Forms.Criteria, M = My.Forms.Main
        F.Show()
        F.GUI_Session_Date.Value = #6/15/2026#
        F.OK_Button.PerformClick()
        M.SetupWindow()
        Assert.Equal(#6/15/2026#, My.Forms.Session.SessDate)
        Assert.Contains("#M13#", Ids(M.Objects))
        Assert.DoesNotContain("#M45#", Ids(M.Objects))
    End Sub

    <Fact> Public Sub ChooserOkSetsCatalogueAndClasses()
        Dim F = My.Forms.Chooser
        F.Show()
        F.RB_DSE.Checked = True
        F.Button2.PerformClick()
        F.NGC.Checked = True
        For Each C As CheckBox In F.GroupBox3.Controls : C.Checked = (C.Text = "Bright Nebula") : Next
        F.OK_Button.PerformClick()
        ' Chosen catalogues and classes are stored as "#name#" strings, and "*" means all of them.
        Assert.Equal({Chooser.NameDSE, "#NGC#", "#Bright Nebula#"}, {Chooser.CatalogChoice, Chooser.CatalogState, Chooser.ClassState})
        My.Forms.Main.SetupWindow()
        Dim O = My.Forms.Main.Objects
        Assert.True(O.N_Obj > 0)
        ' Each kept object must be both from NGC and a Bright Nebula.
        For K As Integer = 0 To O.N_Obj - 1 : Assert.Equal("NGC Bright Nebula", O.DSOO(K).CatName & " " & O.DSOO(K).Type) : Next
        F = My.Forms.Chooser
        F.Show() ' the boxes show the states; all ticked gives ALL again
        Assert.True(F.NGC.Checked And Not F.IC.Checked And F.BrightNebula.Checked And Not F.Galaxy.Checked)
        F.Button1.PerformClick()
        For Each C As CheckBox In F.GroupBox3.Controls : C.Checked = True : Next
        F.OK_Button.PerformClick()
        Assert.Equal({"*", "*"}, {Chooser.CatalogState, Chooser.ClassState})
    End Sub

    <Fact> Public Sub SizeLimitsApplyOnlyWithAllCriteria()
        Criteria.MinSize = 30
        ' With UseAllCriteria as saved, a 30' minimum drops smaller objects and a 100' maximum
        ' drops larger ones.
        Assert.DoesNotContain("#NGC7331#", Kept()) ' 10.5'
        Criteria.MaxSize = 100
        Assert.DoesNotContain("#M31#", Kept()) ' 178'
        Criteria.UseAllCriteria = False
        Assert.Contains("#NGC7331#", Kept())
        Assert.Contains("#M31#", Kept())
    End Sub

    <Fact> Public Sub LowestElevationIsTheMeridianAltitude()
        Criteria.MinElev = 50
        ' At latitude 40, meridian altitude = 90 - 40 + Dec, so Dec -5.4 gives 44.6, below 50.
        Assert.DoesNotContain("#M42#", Kept()) ' Dec -5.4 culminates at 44.6 degrees
        Assert.Contains("#NGC2244#", Kept()) ' Dec 4.9 at 54.9
    End Sub

    ' From and Until are where the target crosses the Lowest Elevation, as DSO.EL puts it; what never
    ' reaches it in the dark is dropped.
    <Fact> Public Sub AvailabilityEndsWhereTheTargetCrossesTheLowestElevation()
        Criteria.MinElev = 30
        Dim C As New Catalog
        C.Import(Chooser.NameAIC & ".xml")
        C.Filter(Chooser.NameAIC & ".xml")
        For K As Integer = 0 To C.N_Obj - 1
            ' M31 sets through 30 degrees at Until and M81 rises through it at From, each within
            ' half a degree.
            If C.DSOO(K).Id = "M31" Then Assert.InRange(C.DSOO(K).EL(C.DSOO(K).Until), 29.5, 30.5)
            If C.DSOO(K).Id = "M81" Then Assert.InRange(C.DSOO(K).EL(C.DSOO(K).From), 29.5, 30.5)
        Next
        Criteria.MinElev = 60
        ' Reaching 60 degrees needs 90 - 40 + Dec ≥ 60, so only targets with Dec ≥ 10 can stay.
        Assert.Equal("#M31#M33#M45#M81#NGC7331#", Kept())
    End Sub

    <Fact> Public Sub FaintestMagnitudeDropsFainterObjects()
        Criteria.MinMag = 8
        Assert.DoesNotContain("#M51#", Kept()) ' 8.4
        Assert.Contains("#M33#", Kept()) ' 5.7
    End Sub

    <Fact> Public Sub MinimumAvailabilityIsAFractionOfADay()
        Assert.Contains("#NGC7000#", Kept())
        ' 4 / 24 of a day is four hours of availability.
        Criteria.MinAvail = 4 / 24
        Assert.DoesNotContain("#NGC7000#", Kept()) ' sets early in the evening
        Assert.Contains("#M45#", Kept())
    End Sub

    <Fact> Public Sub DarkTransitKeepsWhatCulminatesInTheDark()
        Criteria.UseDarkTransit = True
        Assert.DoesNotContain("#NGC7000#", Kept()) ' transits in daylight
        Assert.Contains("#M31#", Kept())
    End Sub

    <Fact> Public Sub CatalogueStateAppliesOnlyToTheDseFile()
        ' The catalogue state filters only the DSE file; the default AIC file still keeps M31.
        Chooser.CatalogState = "#NGC#"
        Assert.Contains("#NGC224#", Kept(Chooser.NameDSE))
        Assert.DoesNotContain("#IC342#", Kept(Chooser.NameDSE))
        Assert.Contains("#M31#", Kept())
    End Sub

    <Fact> Public Sub ClassStateKeepsTheTickedTypes()
        Chooser.ClassState = "#Galaxy#"
        Assert.Contains("#M31#", Kept())
        Assert.DoesNotContain("#M42#", Kept()) ' Bright Nebula
    End Sub

    <Fact> Public Sub ConstellationStateKeepsTheTickedConstellations()
        Constellation.CnstlnState = "#And#Ori#"
        Assert.Equal("#M31#M42#", Kept())
    End Sub

    <Fact> Public Sub AllTicksEveryBox()
        Constellation.CnstlnState = "#And#"
        Dim F = My.Forms.Constellation
        F.Show()
        ' All stores "*" rather than a list of every constellation.
        F.SelectlAll.PerformClick()
        Assert.True(F.C_Ori.Checked And F.C_Vul.Checked)
        Assert.Equal("*", Constellation.CnstlnState)
    End Sub

    <Fact> Public Sub NoneClearsEveryBox()
        Dim F = My.Forms.Constellation
        F.Show()
        F.SelectNone.PerformClick()
        Assert.False(F.C_And.Checked Or F.C_Vul.Checked)
        ' With no constellation ticked, Kept gives only "#".
        Assert.Equal("#", Kept())
    End Sub

    <Fact> Public Sub TonightTicksWhatCulminatesHighInTheDark()
        Dim F = My.Forms.Constellation
        F.Show()
        F.Tonight.PerformClick()
        Assert.True(F.C_And.Checked And F.C_Ori.Checked)
        Assert.False(F.C_Cyg.Checked Or F.C_Sco.Checked) ' overhead by day
        Assert.False(F.C_CMa.Checked) ' Dec -22.1 culminates at 27.9 degrees
        ' At a Lowest Elevation of 20, CMa's 27.9 degrees qualifies, so Tonight ticks it.
        Criteria.MinElev = 20
        F.Tonight.PerformClick()
        Assert.True(F.C_CMa.Checked)
    End Sub

    <Fact> Public Sub TicksAreShownAndWrittenBack()
        Constellation.CnstlnState = "#And#Ori#"
        Dim F = My.Forms.Constellation
        F.Show()
        Assert.True(F.C_And.Checked And F.C_Ori.Checked And Not F.C_Tau.Checked)
        F.C_Tau.Checked = True
        ' Only the length is compared, so the order of names in the state does not matter.
        Assert.Equal("#And#Ori#Tau#".Length, Constellation.CnstlnState.Length)
        ' Ticking Tau adds M45; the Ids follow catalogue order, not tick order.
        Assert.Equal("#M31#M45#M42#", Kept())
    End Sub
End Class
