Imports System.Linq
Imports Sky = TheSky6

' Camera and Site dialogs (Camera.*.vb, Observatory.vb, FilterProps, GetFoviSize) on the default
' instances, opened modeless. A dialog that a handler opens itself (file dialog, CameraCalib,
' FilterProps) is answered from a timer, as a user would answer it. Each test puts the camera, the site,
' their files and the stand-ins back.
Public Class CameraSiteTests
    Implements IDisposable

    ''' <summary>
    ''' Setup.Main supplies the main form shared by every test, and the folder fields below are read
    ''' from it, so it must stay the first field.
    ''' </summary>
    Private ReadOnly M As CCDNavigator.Main = Setup.Main()
    ''' <summary>
    ''' CamFile and SiteFile name the camera and site that are current when this class is built;
    ''' Dispose writes their bytes back and re-imports them.
    ''' </summary>
    Private ReadOnly CamFile As String = M.Folder_Cameras & My.Forms.Camera.CamName & ".xml"
    Private ReadOnly SiteFile As String = M.Folder_Sites & My.Forms.Observatory.ObsName & ".xml"
    ''' <summary>
    ''' Both files are copied before any step runs, so a test that saves over the current camera or
    ''' site still ends with the original content.
    ''' </summary>
    Private ReadOnly Saved As Byte()() = {File.ReadAllBytes(CamFile), File.ReadAllBytes(SiteFile)}
    ''' <summary>
    ''' The .hrz horizon files are written and read in this folder; Dispose deletes only the two
    ''' names the tests use.
    ''' </summary>
    Private ReadOnly Sky6 As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "Software Bisque", "TheSky6")
    Private ReadOnly SkyState As Double() = {Sky.StarChart.RightAscension, Sky.StarChart.Declination, Sky.RASCOMTele.dAz, Sky.RASCOMTele.dAlt}
    ''' <summary>
    ''' Answer replaces this timer; the telescope scan test instead adds its own Tick handler to
    ''' this first instance.
    ''' </summary>
    Private Driver As New Timer With {.Interval = 100}

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The timer stops first, so a pending Act cannot answer a dialog that opens during
        ' clean-up.
        Driver.Stop()
        ' Closing a modeless default instance disposes it, so the next My.Forms access builds a
        ' fresh form, which Import then fills from the restored files.
        For Each F As Form In {My.Forms.Camera, My.Forms.Observatory, My.Forms.GetFoviSize}
            If F.Visible Then F.Close()
        Next
        File.WriteAllBytes(CamFile, Saved(0)) : File.WriteAllBytes(SiteFile, Saved(1))
        My.Forms.Camera.Import(CamFile) : My.Forms.Observatory.Import(SiteFile)
        ' Both folders are swept for Test*.xml, which removes the TestCam and TestSite files
        ' written by Save As or OK.
        For Each F In Directory.GetFiles(M.Folder_Cameras, "Test*.xml").Concat(Directory.GetFiles(M.Folder_Sites, "Test*.xml"))
            File.Delete(F)
        Next
        If Directory.Exists(Sky6) Then
            ' File.Delete does not throw for a missing file, so both names are removed whether or
            ' not a test wrote them.
            For Each F In {"Test.hrz", "Normal.hrz"} : File.Delete(Path.Combine(Sky6, F)) : Next
        End If
        Sky.StarChart.RightAscension = SkyState(0) : Sky.StarChart.Declination = SkyState(1)
        Sky.RASCOMTele.dAz = SkyState(2) : Sky.RASCOMTele.dAlt = SkyState(3) : Sky.RASCOMTele.SlewComplete = 1
        Dim Doc As New Sky.StarChart
        ' These are the document properties GetFromTheSky6ReadsTheChartSite sets; Nothing makes
        ' them read as unset again, so ComputeHourAngle takes a longitude of 0.
        For Each N As Integer In {0, 1, 2, 3, 4, 63} : Doc.DocumentProperty(N) = Nothing : Next
    End Sub

    ' Hands each modal dialog that opens to Act, from a timer.
    Private Sub Answer(ByVal Act As Action(Of Form))
        ' Only one timer may drive dialogs; without the Stop, an earlier Act would keep acting on
        ' later dialogs.
        Driver.Stop()
        Driver = New Timer With {.Interval = 100}
        ' A Windows Forms timer ticks from the message loop, which ShowDialog keeps running, so
        ' Act runs while the click that opened the dialog is still waiting. It is called every 100
        ' ms while a modal form stays visible, so each Act must close its dialog or press a
        ' button.
        AddHandler Driver.Tick, Sub()
                                    ' Forms opened with Show are not Modal, so the dialogs under
                                    ' test are skipped and only the one their handler opened is
                                    ' picked.
                                    Dim F = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(D) D.Modal AndAlso D.Visible)
                                    If F IsNot Nothing Then Act(F)
                                End Sub
        Driver.Start()
    End Sub

    ' Types a name into a file dialog and presses Open or Save.
    Friend Shared Sub Pick(ByVal F As Form, ByVal Name As String)
        ' The topmost ComboBox of exactly that type, with derived combo classes left out, is taken
        ' as the file name box.
        F.Controls.OfType(Of ComboBox).Where(Function(B) B.GetType() Is GetType(ComboBox)).OrderBy(Function(B) B.Top).First().Text = Name
        F.Controls.OfType(Of Button).First(Function(B) B.Text = "Open" Or B.Text = "Save").PerformClick()
    End Sub

    Private Function Horizon(ByVal O As Observatory, ByVal Az As Integer) As Single
        ' The point index is taken as the azimuth in whole degrees.
        Return O.HorizGraph.Series("Horizon").Points(Az).Y
    End Function

    ' ---- Camera ----

    <Fact> Public Sub CameraOkRefusesAnEmptyFoviThenWritesTheSetup()
        Dim C = My.Forms.Camera
        C.Show()
        ' An empty FOVI must be refused: the form stays open and the PopUp gives the reason.
        C.GuiFOVI.Text = ""
        C.OK_Button.PerformClick()
        Assert.True(C.Visible)
        Assert.Equal("You must choose and calibrate an FOVI", My.Forms.PopUp.Message.Text)
        ' The form's Text becomes the camera name, so OK writes TestCam.xml, which Dispose
        ' deletes.
        C.Text = "TestCam" : C.GuiFOVI.Text = "FOVI 1" : C.GuiOverhead.Value = 21 : C.FltrExp0.Value = 450
        C.OK_Button.PerformClick()
        Assert.Equal(DialogResult.OK, C.DialogResult)
        Assert.True(My.Forms.Camera.Import(M.Folder_Cameras & "TestCam.xml"))
        Assert.Equal({"TestCam", "FOVI 1", "450", "21"}, {My.Forms.Camera.CamName, My.Forms.Camera.FOVI, My.Forms.Camera.Filter(0).Secs.ToString, Camera.Overhead.ToString})
    End Sub

    <Fact> Public Sub UpdateGuiAppliesTheSetUpRules()
        Dim C = My.Forms.Camera
        C.Show()
        C.GuiFOVI.Text = "FOVI 1"
        C.GuiGuiding.Text = "Guidescope" ' another guiding method needs another FOVI
        Assert.Equal("", C.GuiFOVI.Text)
        Assert.True(C.GuiBRefExp.Visible)
        ' With CCDSoft, Staircase is not kept and the combo falls back to Shuffle; the Import
        ' button used for the CCDAP report turns off.
        C.GuiSeqType.Text = "Staircase" : C.GuiAcquire.Text = "CCDSoft"
        Assert.Equal("Shuffle", C.GuiSeqType.Text)
        Assert.False(C.GuiImport.Enabled)
        ' A DSLR forces Unguided and hides the filter panel.
        C.GuiGuiding.Text = "Self Guided" : C.GuiType.Text = "DSLR"
        Assert.Equal("Unguided", C.GuiGuiding.Text)
        Assert.False(C.GuiFilters.Visible)
        C.Acquisition = "CCDAP" : C.SeqType = "Staircase" : C.CamType = "CCD"
        C.CameraSetup() ' the stored set-up shows again, whatever the combos held
        Assert.Equal({"CCD", "CCDAP", "Staircase"}, {C.GuiType.Text, C.GuiAcquire.Text, C.GuiSeqType.Text})
    End Sub

    <Fact> Public Sub CameraSaveAsAndLoadKeepEveryValue()
        Dim C = My.Forms.Camera
        C.Show()
        C.GuiAcquire.Text = "MaximDL" : C.GuiGuiding.Text = "Off Axis Guided" : C.GuiNFltrs.Value = 7
        C.Gui2x2Ohd.Value = 7.5D : C.GuiRotator.Checked = True : C.GuiInitAngle.Value = 30 : C.Filter1.BackColor = Color.FromArgb(10, 20, 30) : C.FltrBin6.Value = 3
        C.GuiFOVI.Text = "FOVI 2" ' last: any UpdateGui while the method differs from the stored one clears it
        Answer(Sub(F) Pick(F, M.Folder_Cameras.Replace("\", "/") & "TestCam")) ' the dialog's own "/" path
        C.SaveAsToolStripMenuItem.PerformClick()
        Assert.Equal("TestCam", C.Text)
        ' Init and CameraSetup overwrite every control, so the values asserted after Load can only
        ' come from TestCam.xml.
        C.Init("Other") : C.CameraSetup()
        Answer(Sub(F) Pick(F, "TestCam.xml"))
        C.LoadToolStripMenuItem.PerformClick()
        Assert.Equal(New Object() {"TestCam", "MaximDL", "Off Axis Guided", "FOVI 2", 7D, 7.5D, True, 30D, 3D}, _
                     New Object() {C.Text, C.GuiAcquire.Text, C.GuiGuiding.Text, C.GuiFOVI.Text, C.GuiNFltrs.Value, C.Gui2x2Ohd.Value, C.GuiRotator.Checked, C.GuiInitAngle.Value, C.FltrBin6.Value})
        ' Colours are compared by ToArgb because Color equality also compares how the colour was
        ' made, not only its value.
        Assert.Equal(Color.FromArgb(10, 20, 30).ToArgb, C.Filter1.BackColor.ToArgb)
    End Sub

    <Fact> Public Sub CalibrationMeasuresTheFovAndGuiderFromTheChart()
        Dim C = My.Forms.Camera
        C.Show()
        C.Text = "TestCam" : C.GuiGuiding.Text = "Off Axis Guided"
        ' FOVI 1 is on; the user centres the chart on a camera corner, then on the guidebox.
        Answer(Sub(F)
                   If F IsNot My.Forms.CameraCalib Then Exit Sub
                   ' The expected results fit offsets taken from RA 12 h, Dec 0: the corner is
                   ' 0.0125 h × 15 × 60 = 11.25' east and 0.15° = 9' north, and the guidebox is
                   ' 0.5° = 30' north.
                   If F.Text = "EZ-Guide Camera FOV Calibration" Then Sky.StarChart.RightAscension = 12.0125 : Sky.StarChart.Declination = 0.15
                   If F.Text = "EZ-Guide Autoguider Calibration" Then Sky.StarChart.RightAscension = 12 : Sky.StarChart.Declination = 0.5
                   My.Forms.CameraCalib.OK_Button.PerformClick()
               End Sub)
        ' Act presses OK on each CameraCalib title it meets, after moving the chart centre for
        ' that step.
        C.GuiGetSky6FOVI.PerformClick()
        Assert.Equal("Calibration Complete", My.Forms.PopUp.Message.Text)
        Assert.Equal("FOVI 1", C.GuiFOVI.Text)
        C.OK_Button.PerformClick()
        ' The FOV is twice the corner offset (22.5' × 18'), and the guider lies at radius 30' and
        ' angle 0.
        Assert.Equal(22.5, C.FOV.X, 6) : Assert.Equal(18.0, C.FOV.Y, 6)
        Assert.Equal(30.0, C.Radius, 6) : Assert.Equal(0.0, C.Angle, 6)
    End Sub

    <Fact> Public Sub FoviSizeDialogSetsTheFovByHand()
        ' GetFOVI's fallback when TheSky6 cannot be created; the stand-in always can, so the dialog is
        ' driven as the fallback shows it.
        Dim C = My.Forms.Camera, G = My.Forms.GetFoviSize
        ' The dialog shows the current FOV when it opens, so the FOV is set before Show.
        C.FOV.X = 40 : C.FOV.Y = 30
        G.Show()
        Assert.Equal({40D, 30D}, {G.XFOVI.Value, G.YFOVI.Value})
        G.XFOVI.Value = 55.5D : G.YFOVI.Value = 36D
        G.OK_Button.PerformClick()
        ' OK writes the spinner values back to the camera's FOV.
        Assert.Equal({55.5, 36.0}, {C.FOV.X, C.FOV.Y})
    End Sub

    <Fact> Public Sub CcdapActivityReportSetsOverheadAndDownloads()
        ' The report goes in the documents folder, and Pick passes only its file name.
        Dim Report = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "ccdap-test.txt")
        File.WriteAllLines(Report, {"Overhead Percentage: 12.5%", "Updated Activity Times", "1x1 download time: 2.5 sec", "2x2 download time: 1.5 sec", "3x3 download time: 0 sec"})
        Try
            Dim C = My.Forms.Camera
            C.Show()
            C.GuiAcquire.Text = "CCDAP" : C.Gui3x3Ohd.Value = 4
            Answer(Sub(F) Pick(F, "ccdap-test.txt"))
            C.GuiImport.PerformClick()
            Assert.Equal({12.5D, 2.5D, 1.5D, 4D}, {C.GuiOverhead.Value, C.Gui1x1Ohd.Value, C.Gui2x2Ohd.Value, C.Gui3x3Ohd.Value}) ' a zero time is not applied
        Finally
            File.Delete(Report)
        End Try
    End Sub

    <Fact> Public Sub FilterButtonOpensFilterPropsWithThatFilter()
        ' Act fills Seen on a timer tick while Filter1's click is still waiting on FilterProps, so
        ' Seen is set before the assert runs.
        Dim C = My.Forms.Camera, Seen As Object() = Nothing
        C.Show()
        C.GuiAcquire.Text = "MaximDL" : C.GuiGuiding.Text = "Self Guided"
        Answer(Sub(F)
                   Dim P = My.Forms.FilterProps
                   Seen = {P.GuiFltrName.Text, P.GuiFltrType.Text, P.GuiFltrSlot.Value, P.GuiSlotGrp.Visible, P.GuiGuiderGrp.Visible}
                   P.Cancel_Button.PerformClick() ' OK shows a MsgBox of the priority
               End Sub)
        C.Filter1.PerformClick()
        ' Filter1 opens slot 2, one above the filter index.
        Assert.Equal(New Object() {"R", "R", 2D, True, True}, Seen)
    End Sub

    <Fact> Public Sub EqualsButtonCopiesBinsAndExposures()
        Dim C = My.Forms.Camera
        C.Show()
        C.FltrBin0.Value = 1 : C.FltrBin1.Value = 2 : C.FltrExp0.Value = 120 : C.FltrExp1.Value = 300
        ' Filters 2 and 3 copy filter 1 (bin 2, 300 s). Filters 4, 5, 6 and 9 take filter 1's bin
        ' and double its exposure (600 s). Filters 7 and 8 copy filter 0 (bin 1, 120 s).
        C.EqualsButton.PerformClick()
        Assert.Equal({2D, 2D, 2D, 2D, 2D, 1D, 1D, 2D}, {C.FltrBin2.Value, C.FltrBin3.Value, C.FltrBin4.Value, C.FltrBin5.Value, C.FltrBin6.Value, C.FltrBin7.Value, C.FltrBin8.Value, C.FltrBin9.Value})
        Assert.Equal({300D, 300D, 600D, 600D, 600D, 120D, 120D, 600D}, {C.FltrExp2.Value, C.FltrExp3.Value, C.FltrExp4.Value, C.FltrExp5.Value, C.FltrExp6.Value, C.FltrExp7.Value, C.FltrExp8.Value, C.FltrExp9.Value})
        C.FltrExp1.Value = 6000 ' doubled, held at the 10000 s maximum
        C.EqualsButton.PerformClick()
        ' With filter 1 at 6000 s, filter 2 copies 6000 s and the doubled 12000 s is held at 10000
        ' s, while filter 7 still copies filter 0.
        Assert.Equal({6000D, 10000D, 10000D, 120D}, {C.FltrExp2.Value, C.FltrExp4.Value, C.FltrExp9.Value, C.FltrExp7.Value})
    End Sub

    ' ---- Site ----

    <Fact> Public Sub SiteOkWritesTheSiteAndCancelDoesNot()
        Dim O = My.Forms.Observatory
        O.Show()
        O.LatDegs.Value = 12
        O.Cancel_Button.PerformClick()
        Assert.Equal(DialogResult.Cancel, O.DialogResult)
        ' Only whole degrees are compared, so Cancel must leave the stored latitude unapplied.
        Assert.NotEqual(12, Math.Floor(Math.Abs(O.Latitude)))
        O = My.Forms.Observatory ' a closed modeless form is gone: the new one takes the site as Main's would hold it
        O.Import(SiteFile)
        O.Show()
        ' 33°52'12" = 33 + 52/60 + 12/3600 = 33.87, made negative by South; 151°12'36" = 151.21,
        ' kept positive by East.
        O.Latitude_S.PerformClick() : O.LatDegs.Value = 33 : O.LatMins.Value = 52 : O.LatSecs.Value = 12
        O.Longitude_E.PerformClick() : O.LngDegs.Value = 151 : O.LngMins.Value = 12 : O.LngSecs.Value = 36
        O.ObsZone.Value = 10 : O.ObsAltitude.Value = 150 : O.ObsDST.Checked = False : O.ObsTwilight.Value = -12 : O.ShowUT.Checked = True
        O.Text = "TestSite"
        ' OK writes TestSite.xml, taking the name from the form's Text.
        O.OK_Button.PerformClick()
        Dim R = My.Forms.Observatory
        Assert.True(R.Import(M.Folder_Sites & "TestSite.xml"))
        Assert.Equal(-33.87, R.Latitude, 6) : Assert.Equal(151.21, R.Longitude, 6)
        Assert.Equal(New Object() {"TestSite", 10, 150.0, False, -12.0, True}, New Object() {R.ObsName, R.Zone, R.Altitude, R.UseDST, R.TwilAng, R.DisplayUT})
    End Sub

    <Fact> Public Sub TimeZoneIsLimitedByTheLongitude()
        Dim O = My.Forms.Observatory
        O.Show()
        O.Longitude_W.PerformClick() : O.LngDegs.Value = 118
        ' 118 / 15 = 7.87, and the range runs one hour either side of 7, signed by the hemisphere:
        ' -8 to -6 west, 6 to 8 east.
        Assert.Equal({-8D, -6D}, {O.ObsZone.Minimum, O.ObsZone.Maximum})
        O.Longitude_E.PerformClick()
        Assert.Equal({6D, 8D}, {O.ObsZone.Minimum, O.ObsZone.Maximum})
        Assert.InRange(O.ObsZone.Value, 6D, 8D)
        Assert.Equal(7D, O.ObsZone.Value) ' a zone left out of range becomes the nominal one
        O.ObsZone.Value = 8 : O.LngDegs.Value = 119
        Assert.Equal(8D, O.ObsZone.Value) ' a chosen zone still in range stays
    End Sub

    <Fact> Public Sub SiteSaveAsAndLoadKeepEveryValue()
        Dim O = My.Forms.Observatory
        O.Show()
        O.LatDegs.Value = 47 : O.Longitude_E.PerformClick() : O.LngDegs.Value = 8 : O.ObsZone.Value = 1 : O.ObsAltitude.Value = 1400
        ' Setting azimuth then elevation puts 25 degrees on the horizon at azimuth 200.
        O.AzPosn.Value = 200 : O.ElPosn.Value = 25
        Answer(Sub(F) Pick(F, M.Folder_Sites.Replace("\", "/") & "TestSite"))
        O.SaveAsToolStripMenuItem.PerformClick()
        Assert.Equal("TestSite", O.Text)
        Assert.True(File.Exists(M.Folder_Sites & "TestSite.xml"))
        ' The horizon is cleared and the latitude changed, so the values checked after Load must
        ' come from the file.
        O.ClearButton.PerformClick() : O.LatDegs.Value = 10
        Answer(Sub(F) Pick(F, "TestSite.xml"))
        O.LoadToolStripMenuItem.PerformClick()
        Assert.Equal({47D, 8D, 1D, 1400D}, {O.LatDegs.Value, O.LngDegs.Value, O.ObsZone.Value, O.ObsAltitude.Value})
        Assert.True(O.Longitude_E.Checked)
        Assert.Equal(25.0F, Horizon(O, 200))
    End Sub

    <Fact> Public Sub HorizonIsEditedByHandAndCleared()
        Dim O = My.Forms.Observatory
        O.Show()
        O.AzPosn.Value = 90 : O.ElPosn.Value = 20
        Assert.Equal(20.0F, Horizon(O, 90))
        O.ClearButton.PerformClick()
        Assert.True(O.HorizGraph.Series("Horizon").Points.All(Function(P) P.Y = 0))
        Assert.Equal(361, O.HorizGraph.Series("Min Elevation").Points.Count)
    End Sub

    <Fact> Public Sub TelescopeScanFillsTheHorizonBetweenSlews()
        Dim O = My.Forms.Observatory, Tick = 0
        O.Show()
        Sky.RASCOMTele.dAz = 10 : Sky.RASCOMTele.dAlt = 5
        ' The user slews the scope from az 10, alt 5 to az 14, alt 13, then presses Stop.
        AddHandler Driver.Tick, Sub()
                                    Tick += 1
                                    If Tick = 2 Then Sky.RASCOMTele.SlewComplete = 0
                                    If Tick = 4 Then Sky.RASCOMTele.dAz = 14 : Sky.RASCOMTele.dAlt = 13 : Sky.RASCOMTele.SlewComplete = 1
                                    ' Stop is pressed once the form shows az 14, after the scan
                                    ' has recorded the arrival.
                                    If O.AzPosn.Value = 14 Then O.Stop_Scope.PerformClick()
                                End Sub
        Driver.Start()
        ' The asserts that follow expect this click to return only after Stop, so the ticks above
        ' run while Start's handler is still running.
        O.Start_Scope.PerformClick()
        ' Between the slews the elevation is filled in linearly: 5 to 13 over az 10 to 14 is 2
        ' degrees per degree of azimuth.
        Assert.Equal({5.0F, 7.0F, 9.0F, 11.0F, 13.0F}, {Horizon(O, 10), Horizon(O, 11), Horizon(O, 12), Horizon(O, 13), Horizon(O, 14)})
        Assert.True(O.Start_Scope.Enabled And O.OK_Button.Enabled And Not O.Stop_Scope.Enabled)
        ' Stop also disconnects the telescope.
        Assert.Equal(0, Sky.RASCOMTele.IsConnected)
    End Sub

    <Fact> Public Sub HrzExportThenImportGivesTheSameHorizon()
        Directory.CreateDirectory(Sky6)
        Dim O = My.Forms.Observatory
        O.Show()
        O.AzPosn.Value = 90 : O.ElPosn.Value = 20 : O.AzPosn.Value = 180 : O.ElPosn.Value = 35
        Answer(Sub(F) Pick(F, "Test.hrz"))
        O.SkyExport.PerformClick()
        Dim B = File.ReadAllBytes(Path.Combine(Sky6, "Test.hrz"))
        ' 367 bytes are a 7-byte header plus 360 azimuths, one byte at 7 + az holding twice the
        ' elevation: 20 → 40 and 35 → 70.
        Assert.Equal({367, 1, 0, 0, 0, 0, 104, 1, 40, 70}, {B.Length, B(0), B(1), B(2), B(3), B(4), B(5), B(6), B(7 + 90), B(7 + 180)})
        O.ClearButton.PerformClick()
        ' Any file dialog SkyImport opens is still answered by the Act set for the export, which
        ' names Test.hrz.
        O.SkyImport.PerformClick()
        Assert.Equal({0F, 20.0F, 35.0F}, {Horizon(O, 0), Horizon(O, 90), Horizon(O, 180)})
    End Sub

    <Fact> Public Sub GetFromTheSky6ReadsTheChartSite()
        Dim Doc As New Sky.StarChart
        ' From the asserts below: 63 is the site name, 0 the latitude, 1 the longitude (west
        ' positive), 2 the zone, 3 the altitude and 4 DST.
        Doc.DocumentProperty(63) = "TestSky" : Doc.DocumentProperty(0) = 35.5 : Doc.DocumentProperty(1) = 106.25
        Doc.DocumentProperty(2) = 7 : Doc.DocumentProperty(3) = 1000 : Doc.DocumentProperty(4) = 1
        Directory.CreateDirectory(Sky6)
        ' The 367 bytes are all zero except 30 at azimuth 45, which reads back halved as 15
        ' degrees.
        Dim Hrz(366) As Byte
        Hrz(7 + 45) = 30
        File.WriteAllBytes(Path.Combine(Sky6, "Normal.hrz"), Hrz)
        Dim O = My.Forms.Observatory
        O.Show()
        O.Button1.PerformClick()
        ' West-positive 106.25 becomes -106.25, zone 7 becomes -7, and an altitude of 1000 becomes
        ' 3280, a factor of 3.28.
        Assert.Equal(New Object() {"TestSky", 35.5, -106.25, 3280.0, -7, True}, New Object() {O.Text, O.Latitude, O.Longitude, O.Altitude, O.Zone, O.UseDST})
        Assert.Equal({35D, 106D, -7D}, {O.LatDegs.Value, O.LngDegs.Value, O.ObsZone.Value})
        Assert.True(O.Longitude_W.Checked)
        Assert.Equal(15.0F, Horizon(O, 45))
    End Sub

    <Fact> Public Sub CancelledMenusPutTheSavedCameraAndSiteBack()
        Dim X = My.Forms.Camera.FOV.X, Lat = My.Forms.Observatory.Latitude
        Answer(Sub(F)
                   If F Is My.Forms.Camera Then My.Forms.Camera.FOV.X = 99 : My.Forms.Camera.Cancel_Button.PerformClick() ' as a calibration sets it
                   If F Is My.Forms.Observatory Then My.Forms.Observatory.Latitude = 1 : My.Forms.Observatory.Cancel_Button.PerformClick() ' as Get from TheSky6
               End Sub)
        ' Each menu opens its dialog modally; Act changes a value and cancels, and the asserts
        ' need the menu to put the saved camera and site back.
        M.CameraMenuItem.PerformClick()
        M.ObservatoryMenuItem.PerformClick()
        Assert.Equal(X, My.Forms.Camera.FOV.X)
        Assert.Equal(Lat, My.Forms.Observatory.Latitude)
    End Sub

    <Fact> Public Sub SiteAndCameraAreLockedWhileTheSessionHoldsTargets()
        Dim T = My.Forms.Session.Targets, N = T.N_Obj
        ' One target in the session locks both dialogs.
        T.Add(M.Objects.DSOO(0))
        Answer(Sub(F) F.Close()) ' only if the lock failed
        Try
            M.ObservatoryMenuItem.PerformClick()
            Assert.Equal("Site is locked - Session contains targets", My.Forms.PopUp.Message.Text)
            M.CameraMenuItem.PerformClick()
            Assert.Equal("Camera is locked - Session contains targets", My.Forms.PopUp.Message.Text)
        Finally
            ' Setting N_Obj back drops the added target.
            T.N_Obj = N
        End Try
    End Sub
End Class
