' Shows one deep-sky object in a form: Launch fills the labels, photo and an elevation chart for
' the dark period, and the handlers then act on that object. Launch must run first, since it
' stores the object in DRO, which the other methods read. Menu actions open companion panes in
' Main's rotating Cascade slots, list catalog objects inside the camera frame, or drive TheSky6
' through late-bound COM objects. Slew and ShowObject create those objects in shared fields and
' release them through ReleaseSky6, either on their own exit paths or in the calling handler's
' Catch.
Imports System.Runtime.InteropServices
Namespace CCDNavigator
Public Class Viewer

    'Variables specifying the actions that will be taken for this object
    Private FavList As New Catalog
    ''' <summary>
    ''' The object on display, replaced by the argument of Launch.
    ''' </summary>
    Public DRO As New DSO

    'Launches this form with specific settings
    Private Offset As Integer = 0
    Private TargetName As String

    'TheSky6 automation objects
    Public Sky6Chart As Object
    Public Sky6Scope As Object
    Public Sky6Utils As Object
    Public Sky6FOVI As Object

    Public Sub Launch(ByVal DTX As DSO)
        ' Puts the form to the right of whichever of Main and Session is wider, moved 28 pixels
        ' right and down per unit of Main.NextPane so that successive panes cascade.
        Me.DesktopBounds = New Rectangle(Main.Location.X + IIf(Main.Size.Width > Session.Size.Width, Main.Size.Width, Session.Size.Width) + 28 * Main.NextPane, Main.Location.Y + 28 * Main.NextPane, Me.Size.Width, Me.Size.Height)

        ' Kept in a local so the session-length label uses the value read on entry, and written
        ' back to Session just before returning.
        Dim SessStart As Double = Session.SessStart

        Dim ElevVariations As Integer
        Dim X As Double, MaxElev As Integer
        Dim DarkStartHr As Integer
        Dim TargetElev As Double
        Dim MoonElev As Integer, TI As Integer

        DRO = DTX

        FavList.Import(Chooser.NameFAV & ".xml")
        ' These captions also hold the button state: the click handlers choose their action by
        ' comparing these exact strings.
        Plan_Button.Text = IIf(Session.IsInPlan(DRO) = True, "Remove From Session", "Add To Session")
        FAV_Button.Text = IIf(FavList.IsIn(DRO, "Favorites.xml"), "Remove From Favorites", "Add To Favorites")

        ElevVariations = 80

        X = Session.DarkStart

        Moon.Get_Lunar_Session()
        ' The angular distance to the Moon is appended only when the Moon text does not contain
        ' "Never Visible".
        MoonInfo.Text = Moon.Info & IIf(InStr(Moon.Info, "Never Visible") > 0, "", vbCrLf &
                                   FormatNumber(PosDX(DRO.RA, DRO.DC, Moon.RA, Moon.DC), 0) & " degs from " & DRO.Id)

        Chart1.Series("Target").LegendText = DRO.Id
        Chart1.Series("Target").Points.Clear()
        Chart1.Series("Moon").Points.Clear()

        Chart1.Series("Target").Points.Clear()
        Chart1.Series("Horizon").Points.Clear()
        Chart1.Series("Transit").Points.Clear()
        Chart1.Series("Min Elevation").Points.Clear()
        ' Sample index nearest the transit; e.g. DarkStart 20, DarkDur 8, Transit 23 gives
        ' Floor(80*3/8) = 30. A result of 0 becomes 1, and a transit outside the dark period gives
        ' an index no sample matches.
        TI = Math.Floor(ElevVariations * (DRO.Transit - Session.DarkStart) / Session.DarkDur)
        TI = IIf(TI = 0, 1, TI)
        MaxElev = -90
        For I As Integer = 0 To ElevVariations - 1
            ' Samples are DarkDur/80 apart, e.g. 0.1 h for an 8 h dark period.
            X = Session.DarkStart + I * Session.DarkDur / ElevVariations
            ' Samples before the session start get -1 in every series.
            If X >= Session.SessStart Then
                ' Holds an azimuth, not an hour: the target azimuth plus 180 passed through Range,
                ' used as the index into Observatory.Horizon.
                DarkStartHr = Range(DRO.AZ(X) + 180)
                TargetElev = DRO.EL(X)
                ' Assigning to the Integer rounds the elevation; if no sample reaches SessStart,
                ' MaxElev stays -90.
                If TargetElev > MaxElev Then MaxElev = TargetElev
                MoonElev = Moon.EL(X)
                Chart1.Series("Horizon").Points.AddXY(I, Observatory.Horizon(DarkStartHr))
                ' A Moon below 0 is plotted as -1.
                Chart1.Series("Moon").Points.AddXY(I, IIf(MoonElev < 0, -1, MoonElev))
                Chart1.Series("Min Elevation").Points.AddXY(I, IIf(Criteria.UseAllCriteria, Criteria.MinElev, 0))
                ' The transit series has one real point, at TI, with a negative elevation clamped
                ' to 0.
                Chart1.Series("Transit").Points.AddXY(I, IIf(I = TI, IIf(TargetElev > 0, TargetElev, 0), -1))
                ' The target series skips TI, so the transit point is drawn only in its own
                ' series, and it drops samples under the minimum elevation, which is
                ' Criteria.MinElev only when UseAllCriteria is set and 0 otherwise.
                Chart1.Series("Target").Points.AddXY(I, IIf((TargetElev >= IIf(Criteria.UseAllCriteria, Criteria.MinElev, 0)) And I <> TI, TargetElev, -1))
            Else
                Chart1.Series("Min Elevation").Points.AddXY(I, -1)
                Chart1.Series("Moon").Points.AddXY(I, -1)
                Chart1.Series("Horizon").Points.AddXY(I, -1)
                Chart1.Series("Transit").Points.AddXY(I, -1)
                Chart1.Series("Target").Points.AddXY(I, -1)
            End If
        Next

        ElevInfo.Text = MaxElev.ToString & " degs Max Elev"

        TargetName = DRO.Id

        Text = DRO.Id
        Aliases.Text = DRO.Aliases
        Dscrptn.Text = DRO.Descr
        Cnstln.Text = DRO.Cnstln
        Duration.Text = "Available for " & DRO.Duration.ToHrAndMin
        From.Text = DRO.From.ToLTUT
        UUntil.Text = DRO.Until.ToLTUT
        Transit.Text = DRO.Transit.ToLTUT
        RA.Text = DRO.RA.ToRA
        DC.Text = DRO.DC.ToDEC
        PA.Text = FormatNumber(DRO.PA, 1)
        Type.Text = IIf(DRO.Type = "U", "", DRO.Type)
        TSize.Text = IIf(DRO.Size > 0, FormatNumber(DRO.Size, 1) & "'", "")
        Mag.Text = IIf(DRO.Mag > 0, FormatNumber(DRO.Mag, 1), "")


        Try

            Dim N = CreateObject("Scripting.FileSystemObject")
            ' IIf evaluates both branches, so a missing photo makes ReadAllBytes throw and lands
            ' in the Catch, which blanks the credit. Reading the bytes into a MemoryStream leaves
            ' the file itself unopened after loading.
            TargetImage.Image = IIf(N.FileExists(CryptName(Main.Folder_Catalogs & DRO.Photo)), Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(CryptName(Main.Folder_Catalogs & DRO.Photo)))), Nothing)
            PhotoCredit.Text = "Image courtesy of " & DRO.Credit
            ThumbSize.Text = ""
            'This is specific to NASA SkyView files
            If DRO.Credit = "NASA SkyView" Then
                ' Later tests overwrite earlier ones, so the largest threshold reached wins,
                ' always with a 3:2 frame; e.g. Size 10 gives 30.0' x 20.0', Size 60 gives 99.0' x
                ' 66.0', and 300 or more gives a fixed 450' x 300'.
                If DRO.Size = 0 Then ThumbSize.Text = "FOV " & FormatNumber(15, 1) & "' x " & FormatNumber(10, 1) & "'"
                If DRO.Size > 0 Then ThumbSize.Text = "FOV " & FormatNumber(9 * DRO.Size / 2, 1) & "' x " & FormatNumber(3 * DRO.Size, 1) & "'"
                If DRO.Size >= 5 Then ThumbSize.Text = "FOV " & FormatNumber(6 * DRO.Size / 2, 1) & "' x " & FormatNumber(2 * DRO.Size, 1) & "'"
                If DRO.Size >= 60 Then ThumbSize.Text = "FOV " & FormatNumber(3 * 1.1 * DRO.Size / 2, 1) & "' x " & FormatNumber(1.1 * DRO.Size, 1) & "'"
                If DRO.Size >= 300 Then ThumbSize.Text = "FOV " & FormatNumber(450, 1) & "' x " & FormatNumber(300, 1) & "'"
            End If
        Catch ex As Exception
            PhotoCredit.Text = ""
        End Try

        Dim RiseSetT = Moon.RiseSetTime

        'Displays the different times of the session
        T1.Text = Session.DarkStart.ToLTUT
        ' The five labels mark the start, the quarters and the end of the dark period.
        T2.Text = (Session.DarkStart + 0.25 * Session.DarkDur).ToLTUT
        T3.Text = (Session.DarkStart + 0.5 * Session.DarkDur).ToLTUT
        T4.Text = (Session.DarkStart + 0.75 * Session.DarkDur).ToLTUT
        T5.Text = Session.DarkEnd.ToLTUT
        OppositionGUI.Text = "Opposition on " & DRO.Opposition
        SunSet.Text = Session.SunSet.ToLTUT
        SunRise.Text = Session.SunRise.ToLTUT
        SessTime.Text = "(" & (Session.DarkEnd - SessStart).ToHrAndMin & ")"

        'Displays the elevation table of the target
        Me.Show()
        ' Raising and then clearing TopMost brings the form to the front without keeping it above
        ' other windows.
        Me.TopMost = True
        Me.TopMost = False

        Session.SessStart = SessStart

    End Sub


    ''' <summary>
    ''' Acts by the button caption set in Launch; both paths refresh Main's pictures and close the
    ''' viewer only when the session changed.
    ''' </summary>
    Private Sub AddPlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Plan_Button.Click
        If Plan_Button.Text = "Add To Session" Then
            Main.HideAll()
            'When called within a planning session, this will automatically select the first target that matches the criteria
            Try
                ' Main is hidden while AutoSelect runs and shown again whatever the outcome; an
                ' exception only releases EzGuide's TheSky6 objects.
                If EzGuide.AutoSelect(DRO) = True Then
                    Main.LoadPictures()
                    Me.Close()
                End If
            Catch ex As Exception
                EzGuide.ReleaseSky6()
            End Try
            Main.ShowAll()
        End If

        ' A separate If: after a successful add the caption is unchanged, so this branch does not
        ' run on the same click.
        If Plan_Button.Text = "Remove From Session" Then
            Session.Remove(DRO)
            Main.LoadPictures()
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Each branch reloads the favorites file, changes it, saves it back, refreshes Main, and
    ''' closes the viewer.
    ''' </summary>
    Private Sub FAV_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FAV_Button.Click
        If FAV_Button.Text = "Add To Favorites" Then
            FavList.Import(Chooser.NameFAV & ".xml")
            FavList.Add(DRO)
            FavList.Export(Chooser.NameFAV & ".xml")
            ' FavList is dropped here, so this form is closed straight after.
            FavList = Nothing

            ' Main's window is rebuilt only when favorites is the catalog on display.
            If Chooser.CatalogChoice = Chooser.NameFAV Then Main.SetupWindow()
            Main.CheckFavs()
            Me.Close()
        End If

        If FAV_Button.Text = "Remove From Favorites" Then
            FavList.Import(Chooser.NameFAV & ".xml")
            FavList.Remove(DRO)
            FavList.Export(Chooser.NameFAV & ".xml")
            FavList = Nothing

            If Chooser.CatalogChoice = Chooser.NameFAV Then Main.SetupWindow()
            Main.CheckFavs()
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Main.Cascade is used as a ring of pane slots: the pane in slot NextPane is closed, replaced,
    ''' brought forward, and the index advanced.
    ''' </summary>
    Private Sub DSSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DSSToolStripMenuItem.Click
        'Show the DSS image for this object

        Try
            ' The slot may be empty or its pane already closed, so any failure is ignored.
            Main.Cascade(Main.NextPane).Close()
        Catch ex As Exception
        End Try
        Dim DSSPic As New DSS
        Main.Cascade(Main.NextPane) = DSSPic
        Main.Cascade(Main.NextPane).Init(DRO)
        Main.Cascade(Main.NextPane).TopMost = True
        Main.Cascade(Main.NextPane).TopMost = False
        ' Wraps after LastPane; e.g. with LastPane 3, NextPane 3 becomes 0.
        Main.NextPane = IIf(Main.NextPane = Main.LastPane, 0, Main.NextPane + 1)
    End Sub

    Private Sub SIMBADToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SIMBADToolStripMenuItem.Click
        'Show the SIMBAD data for this object

        Try
            Main.Cascade(Main.NextPane).Close()
        Catch ex As Exception
        End Try
        Dim S As New SIMBAD
        Main.Cascade(Main.NextPane) = S
        ' Same slot pattern as the DSS pane, passing only the object Id.
        Main.Cascade(Main.NextPane).Init(DRO.Id)
        Main.Cascade(Main.NextPane).TopMost = True
        Main.Cascade(Main.NextPane).TopMost = False
        Main.NextPane = IIf(Main.NextPane = Main.LastPane, 0, Main.NextPane + 1)
    End Sub

    ''' <summary>
    ''' Scans the catalog in an RA window around the target, rotates each candidate by the target's
    ''' position angle, and lists those inside the camera frame in a new InFOV pane.
    ''' </summary>
    Private Sub InFOVToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InFOVToolStripMenuItem.Click
        Dim PresentList As New Catalog

        WaitScreen.Text = "Finding Objects..."
        WaitScreen.PercentDone.Value = 0
        WaitScreen.AbortButton.Visible = False
        WaitScreen.Show()
        WaitScreen.Refresh()

        ' The catalog state is switched to ALL for the import and put back at the end.
        Dim PrevChoice As String = Chooser.CatalogState
        Chooser.CatalogState = Chooser.ALL

        Chooser.CatalogState = Chooser.ALL
        ' Both scans below rely on the entries being in ascending RA order.
        PresentList.Import(Chooser.NameDSE & ".xml")
        Dim DefList(1000)
        Dim I, J As Integer, PrevRA, NewRA
        Dim table As DataTable, row As DataRow
        table = New DataTable
        table.Columns.Add(New DataColumn("ID"))
        table.Columns.Add(New DataColumn("NAMES"))
        table.Columns.Add(New DataColumn("SIZE"))
        table.Columns.Add(New DataColumn("MAG"))
        table.Columns.Add(New DataColumn("TYPE"))

        Dim TRa As Double = 0, TDc As Double = 0, RX As Double = 0, RY As Double = 0, rr As Double = 0
        Dim SIA As Double, COA As Double
        TRa = DRO.RA
        TDc = DRO.DC
        rr = Camera.FOV.Diameter
        ' Half the FOV diameter, from arcminutes to RA hours and widened by 1/cos(Dec); e.g. 60'
        ' at Dec 0 gives TRa - 60/1800 = TRa - 0.0333 h.
        PrevRA = TRa - rr / (30 * 60 * Math.Cos(0.017453292519943295 * TDc))
        NewRA = TRa + rr / 120
        If PrevRA < 0 Then
            PrevRA += 24
        End If
        ' Keeps the window increasing across 0 h; e.g. TRa 0.01 and rr 60 give PrevRA 23.9767 and
        ' NewRA 0.51, which becomes 24.51.
        If NewRA < PrevRA Then
            NewRA += 24
        End If
        SIA = Math.Sin(0.017453292519943295 * DRO.PA)
        COA = Math.Cos(0.017453292519943295 * DRO.PA)
        ' RA limits of the frame width, half of FOV.X in hours; X1 and X2 below are Dec limits of
        ' half of FOV.Y in degrees.
        RX = TRa - Camera.FOV.X / (30 * 60 * Math.Cos(0.017453292519943295 * TDc))
        RY = TRa + Camera.FOV.X / (30 * 60 * Math.Cos(0.017453292519943295 * TDc))
        Dim X1, X2, X, Y As Double
        X1 = TDc - Camera.FOV.Y / (60 * 2)
        X2 = TDc + Camera.FOV.Y / (60 * 2)
        I = 0
        ' Finds the first entry at or above the window start.
        Do Until PresentList.DSOO(I).RA >= PrevRA
            I += 1
            ' Past the last entry, the window's end is looked for from entry 0, 24 h lower.
            If I = PresentList.N_Obj Then I = 0 : NewRA -= 24 : Exit Do
        Loop
        J = 1
        ' Walks forward until the window end, wrapping to entry 0 and lowering NewRA by 24 when
        ' the list ends.
        Do Until PresentList.DSOO(I).RA >= NewRA
            ' Rotates each object's offset from the target by the position angle, converting
            ' between hours and degrees with 15 and cos(Dec), so the frame test can use
            ' axis-aligned limits.
            X = TRa + (TRa - PresentList.DSOO(I).RA) * COA + (PresentList.DSOO(I).DC - TDc) * SIA / (15 * Math.Cos(0.017453292519943295 * TDc))
            Y = TDc - 15 * (TRa - PresentList.DSOO(I).RA) * Math.Cos(0.017453292519943295 * TDc) * SIA + (PresentList.DSOO(I).DC - TDc) * COA
            ' Only offsets strictly inside both limits are listed.
            If X > RX And X < RY And Y > X1 And Y < X2 Then
                row = table.NewRow()
                row("ID") = PresentList.DSOO(I).Id
                row("NAMES") = PresentList.DSOO(I).Aliases
                row("SIZE") = FormatNumber(PresentList.DSOO(I).Size, 1)
                row("MAG") = FormatNumber(PresentList.DSOO(I).Mag, 1)
                row("TYPE") = PresentList.DSOO(I).Type
                table.Rows.Add(row)
                J += 1
            End If
            I += 1
            If I = PresentList.N_Obj Then
                I = 0
                NewRA -= 24
            End If
        Loop

        Try
            Main.Cascade(Main.NextPane).Close()
        Catch ex As Exception
        End Try
        Dim Z As New InFOV
        Main.Cascade(Main.NextPane) = Z
        ' The pane receives the table built above.
        Main.Cascade(Main.NextPane).Init(table, DRO)

        Main.Cascade(Main.NextPane).TopMost = True
        Main.Cascade(Main.NextPane).TopMost = False
        Main.NextPane = IIf(Main.NextPane = Main.LastPane, 0, Main.NextPane + 1)

        table.Dispose()
        PresentList = Nothing
        Chooser.CatalogState = PrevChoice
        WaitScreen.Close()

    End Sub


    ''' <summary>
    ''' Connects to the telescope through TheSky6; with SlewViaStar it first slews to a nearby
    ''' catalog star for the user to center and sync on, then slews to the target.
    ''' </summary>
    Public Sub Slew(ByVal SlewViaStar)

        Dim FOVIndex As Integer = 2
        Dim FOVSetting As Integer = 2
        Dim LookStar As Integer
        Dim SI As Integer
        Dim Precessed(2) As Object
        Dim DecTurn As Boolean, AscDif As Double
        Dim TargetEast As Boolean, StarEast As Boolean

        Try
            Sky6Chart = CreateObject("TheSky6.StarChart")
            Sky6Scope = CreateObject("TheSky6.RASCOMTele")
            Sky6Utils = CreateObject("TheSky6.Utils")
            Sky6FOVI = CreateObject("TheSky6.MyFOVs")
        Catch ex As Exception
            PopUp.Launch("Cannot create TheSky6 objects", Me.Location.X + Me.Size.Width / 2 - PopUp.Size.Width / 2, Me.Location.Y + Me.Size.Height / 2 - PopUp.Size.Height / 2)
            Me.ReleaseSky6()
            Exit Sub
        End Try

        Try
            Sky6Scope.Connect()
            ' A failure while setting this FOVI property is reported as a connection failure.
            Sky6FOVI.Property(Camera.FOVI, 0, FOVIndex) = FOVSetting
        Catch ex As Exception
            PopUp.Launch("Sky6 cannot connect to telescope", Me.Location.X + Me.Size.Width / 2 - PopUp.Size.Width / 2, Me.Location.Y + Me.Size.Height / 2 - PopUp.Size.Height / 2)
            Me.ReleaseSky6()
            Exit Sub
        End Try
        ' An IsConnected of 0 ends the slew before anything moves.
        If Sky6Scope.IsConnected = 0 Then
            PopUp.Launch(" Cannot connect to telescope", Me.Location.X + Me.Size.Width / 2 - PopUp.Size.Width / 2, Me.Location.Y + Me.Size.Height / 2 - PopUp.Size.Height / 2)
            Me.ReleaseSky6()
            Exit Sub
        End If

        Sky6Chart.Refresh()

        If SlewViaStar = True Then
            SI = 0
            ' A negative hour angle marks the east side of the meridian; the star must be on the
            ' same side as the target.
            TargetEast = Sky6Utils.ComputeHourAngle(DRO.RA) < 0
            DecTurn = False
            ' Star(0) is never a candidate, although SI starts at 0.
            For LookStar = 1 To N_Stars - 1
                AscDif = Sky6Utils.ComputeHourAngle(Star(LookStar).RA)
                StarEast = AscDif < 0
                ' Stars within 0.25 h of the meridian are skipped; e.g. an hour angle of -0.2 is
                ' rejected and -0.3 accepted.
                If StarEast = TargetEast AndAlso (AscDif < -0.25 Or AscDif > 0.25) Then
                    ' The first match is taken outright, and later ones replace it when no farther
                    ' from the target, so a tie goes to the later star.
                    If Not DecTurn Or Math.Abs(PosDX(DRO.RA, DRO.DC, Star(LookStar).RA, Star(LookStar).DC)) <= Math.Abs(PosDX(DRO.RA, DRO.DC, Star(SI).RA, Star(SI).DC)) Then
                        SI = LookStar
                        DecTurn = True
                    End If
                End If
            Next

            If DecTurn = False Then
                PopUp.Launch("No star available", Me.Location.X + Me.Size.Width / 2 - PopUp.Size.Width / 2, Me.Location.Y + Me.Size.Height / 2 - PopUp.Size.Height / 2)
                Me.ReleaseSky6()
                Exit Sub
            End If

            'Slew to closest star matching the ascension difference criteria
            Precessed = Precess(Session.SessDate, Star(SI).RA, Star(SI).DC)
            Precessed = Nutate(Session.JDate, Precessed(0), Precessed(1))
            Try
                Sky6Scope.SlewToRaDec(Precessed(0), Precessed(1), Star(SI).SAO)
            Catch ex As Exception
                PopUp.Launch("Cannot slew to " + Star(SI).SAO, Me.Location.X + Me.Size.Width / 2 - PopUp.Size.Width / 2, Me.Location.Y + Me.Size.Height / 2 - PopUp.Size.Height / 2)
                Me.ReleaseSky6()
                Exit Sub
            End Try

            ' Cancel stops before syncing; OK syncs on the star's coordinates.
            If MsgBox("Center " + Star(SI).SAO + " (Mag " + FormatNumber(Star(SI).Mag, 1) + ")", MsgBoxStyle.OkCancel, "CCDNavigator") = MsgBoxResult.Cancel Then
                Me.ReleaseSky6()
                Exit Sub
            End If
            Try
                ' A sync failure is only reported; the target slew still follows.
                Sky6Scope.sync(Precessed(0), Precessed(1), Star(SI).SAO)
            Catch ex As Exception
                PopUp.Launch("SYNC failed", Me.Location.X + Me.Size.Width / 2 - PopUp.Size.Width / 2, Me.Location.Y + Me.Size.Height / 2 - PopUp.Size.Height / 2)
            End Try

        End If

        'Slew to our object of interest
        Precessed = Precess(Session.SessDate, DRO.RA, DRO.DC)
        ' The target goes through the same precession and nutation as the sync star, so both use
        ' the same coordinates.
        Precessed = Nutate(Session.JDate, Precessed(0), Precessed(1))
        Try
            Sky6Scope.SlewToRaDec(Precessed(0), Precessed(1), DRO.Id)
        Catch ex As Exception
            PopUp.Launch("Cannot slew to " & DRO.Id, Me.Location.X + Me.Size.Width / 2 - PopUp.Size.Width / 2, Me.Location.Y + Me.Size.Height / 2 - PopUp.Size.Height / 2)
        End Try

        ' Reached after the target slew whether or not it succeeded.
        Me.ReleaseSky6()

    End Sub




    'Displays the image of our target
    Public Sub ShowObject()

        ' Property indices for the TheSky6 FOVI and chart calls below.
        Dim FOVVisible As Integer = 0
        Dim FOVAngle As Integer = 1
        Dim FOVProp2 As Integer = 2
        Dim FOVProp3 As Integer = 3
        Dim FOVProp4 As Integer = 4
        Dim Hidden As Integer = 0
        Dim Shown As Integer = 1
        Dim ChartDocProp As Integer = 10
        Dim ChartDocValue As Integer = 1
        Dim LastFOV As String

        Try
            Sky6Chart = CreateObject("TheSky6.StarChart")
            Sky6Scope = CreateObject("TheSky6.RASCOMTele")
            Sky6FOVI = CreateObject("TheSky6.MyFOVs")
        Catch ex As Exception
            PopUp.Launch("Cannot create TheSky6 objects", Me.Location.X + Me.Size.Width / 2 - PopUp.Size.Width / 2, Me.Location.Y + Me.Size.Height / 2 - PopUp.Size.Height / 2)
            Me.ReleaseSky6()
            Exit Sub
        End Try

        ' Centering the chart requires the telescope to be disconnected; if it stays connected,
        ' the user is asked to disconnect it.
        Sky6Scope.Disconnect()

        If Sky6Scope.IsConnected Then
            PopUp.Launch("Disconnect Telescope in TheSky6", Me.Location.X + Me.Size.Width / 2 - PopUp.Size.Width / 2, Me.Location.Y + Me.Size.Height / 2 - PopUp.Size.Height / 2)
            Me.ReleaseSky6()
            Exit Sub
        End If

        LastFOV = ""
        ' Shows only the FOVI named Camera.FOVI and hides all others; any FOVI that throws aborts
        ' with its name in the message.
        For I As Integer = 0 To Sky6FOVI.Count - 1

            Try
                If Sky6FOVI.Name(I) = Camera.FOVI Then
                    LastFOV = Sky6FOVI.Name(I)
                    Sky6FOVI.Property(Sky6FOVI.Name(I), 0, FOVVisible) = Shown
                Else
                    Sky6FOVI.Property(Sky6FOVI.Name(I), 0, FOVVisible) = Hidden
                End If
            Catch ex As Exception
                PopUp.Launch("Please remove TheSky6 FOVI " & Sky6FOVI.Name(I) & " - it is corrupted", Me.Location.X + Me.Size.Width / 2 - PopUp.Size.Width / 2, Me.Location.Y + Me.Size.Height / 2 - PopUp.Size.Height / 2)
                Me.ReleaseSky6()
                Exit Sub
            End Try
        Next

        ' Without a FOVI of that name nothing on the chart changes.
        If LastFOV = "" Then
            PopUp.Launch("No FOVI named " & Camera.FOVI, Me.Location.X + Me.Size.Width / 2 - PopUp.Size.Width / 2, Me.Location.Y + Me.Size.Height / 2 - PopUp.Size.Height / 2)
            Me.ReleaseSky6()
            Exit Sub
        End If

        ' The frame is turned to the object's position angle.
        Sky6FOVI.Property(Camera.FOVI, 0, FOVAngle) = DRO.PA

        Sky6FOVI.Property(Camera.FOVI, 0, FOVProp2) = 0
        Sky6FOVI.Property(Camera.FOVI, 0, FOVProp3) = 0
        Sky6FOVI.Property(Camera.FOVI, 0, FOVProp4) = 0

        Sky6Chart.RightAscension = DRO.RA
        Sky6Chart.Declination = DRO.DC

        ' 1.4 times the larger of the FOV diameter and twice Camera.Radius, arcminutes to degrees;
        ' e.g. diameter 40 and Radius 30 give 2.8*30/60 = 1.4 degrees.
        Sky6Chart.FieldOfView = IIf(Camera.FOV.Diameter / 2 > Camera.Radius, 1.4 * Camera.FOV.Diameter / 60, 2.8 * Camera.Radius / 60)

        Sky6Chart.DocumentProperty(ChartDocProp) = ChartDocValue

        Sky6Chart.Rotation = 0

        If Not Camera.GuidingMode = "Unguided" Then
            Try
                ' The guide star is looked up unless guiding is "Unguided"; a failed lookup is
                ' ignored.
                Sky6Chart.Find(DRO.GuideStar)
            Catch ex As Exception
            End Try
        End If

        Sky6Chart.Refresh()

        Me.ReleaseSky6()

    End Sub

    ''' <summary>
    ''' Each release has its own Try, so a field never assigned or a failing release does not stop
    ''' the others.
    ''' </summary>
    Private Sub ReleaseSky6()
        Try
            Marshal.ReleaseComObject(Sky6Chart)
        Catch ex As Exception
        End Try
        Try
            Marshal.ReleaseComObject(Sky6Scope)
        Catch ex As Exception
        End Try
        Try
            Marshal.ReleaseComObject(Sky6Utils)
        Catch ex As Exception
        End Try
        Try
            Marshal.ReleaseComObject(Sky6FOVI)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens the TheSky6 submenu with its first item selected.
    ''' </summary>
    Private Sub Sky6ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sky6ToolStripMenuItem.Click
        Me.TopMost = True
        Me.TopMost = False
        Sky6ToolStripMenuItem.ShowDropDown()
        ShowObjectToolStripMenuItem.Select()

        ' Pumps messages while any of the three items stays selected, so this handler returns only
        ' once the user leaves them.
        While ShowObjectToolStripMenuItem.Selected Or SlewDirectToolStripMenuItem.Selected Or SlewViaStarToolStripMenuItem.Selected
            Application.DoEvents()
        End While

    End Sub

    ''' <summary>
    ''' The three menu handlers bring the form forward, run the TheSky6 action, and on an exception
    ''' release the COM objects.
    ''' </summary>
    Private Sub ShowObjectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowObjectToolStripMenuItem.Click
        Me.TopMost = True
        Me.TopMost = False
        Try
            ShowObject()
        Catch ex As Exception
            Me.ReleaseSky6()
        End Try
    End Sub

    Private Sub SlewDirectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SlewDirectToolStripMenuItem.Click
        Me.TopMost = True
        Me.TopMost = False
        Try
            Slew(False)
        Catch ex As Exception
            Me.ReleaseSky6()
        End Try
    End Sub

    Private Sub SlewViaStarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SlewViaStarToolStripMenuItem.Click
        Me.TopMost = True
        Me.TopMost = False
        ' The submenu is closed before Slew begins.
        Sky6ToolStripMenuItem.HideDropDown()
        Try
            Slew(True)
        Catch ex As Exception
            Me.ReleaseSky6()
        End Try
    End Sub
End Class
End Namespace
