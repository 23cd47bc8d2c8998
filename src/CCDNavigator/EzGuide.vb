' Frames the DSO passed in, and optionally picks a guide star for it, by driving TheSky6 through
' late-bound COM objects, then adds it to Session. The chart's display mode, field of view and the
' chosen FOV's reference setting are saved first and written back on most exits before
' ReleaseSky6. Camera.GuidingMode picks the path: Unguided only lets the user position the frame,
' while Guidescope and the other modes query a star catalogue through DataWizard and offer
' candidates sorted brightest first. Each choice is made in a modal dialog on this same form,
' whose outcome comes back through RetCode.
Option Strict Off
Option Explicit On

Namespace CCDNavigator
Partial Public Class EzGuide
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only after DSX has been added to Session, and False on every refusal, failure
    ''' or cancel. The three modes share the shared chart objects, FOV_Name, k, PoleUpMode and
    ''' FieldSize, so these must be set up in the order shown before any mode branch runs.
    ''' </summary>
    Public Function AutoSelect(ByVal DSOX As DSO) As Object

        Dim k As Integer
        Dim R1, DC1, RI As Double
        ' Multiplier on the camera field when sizing the chart, so the chart shows twice the
        ' camera's footprint around the target.
        Dim StepSize As Double = 2
        Dim i As Integer
        Dim j As Integer = 0
        Dim n As Integer
        Dim Star_Found As Boolean
        Dim RangeStar_Found As Boolean
        ' Number of whole magnitudes taken off Camera.RefMagFaint each time a catalogue query
        ' comes back with exactly 1000 stars. It is never reset inside the function, so a lowered
        ' limit carries over into later passes of the loops.
        Dim Mag_Offset As Double = 0

        ' False is the default result: any path that leaves the function without setting it,
        ' including a guiding mode that matches no branch, reports failure.
        AutoSelect = False

        DSX = New DSO
        DSX.Init()
        DSX = DSOX

        ' The starting position is kept so that the cancel and error paths of the off-axis modes
        ' can put DSX back where it began after the user has moved the frame.
        Dim IniRA As Double = DSX.RA
        Dim IniDC As Double = DSX.DC

        Try
            ' If the chart object cannot be created, the target is still added to Session, without
            ' a guide star, and the call counts as a success.
            Sky6Chart = CreateObject("TheSky6.StarChart")
        Catch ex As Exception
            Session.Add(DSX)
            ' The popup is centred over Main: with Main at X 100 and width 800, and a popup 300
            ' wide, it opens at 100 + 400 - 150 = 350.
            PopUp.Launch(DSX.Id & " Added To Session", Main.Location.X + Main.Size.Width / 2 - PopUp.Size.Width / 2, Main.Location.Y + Main.Height / 2 - PopUp.Size.Height / 2)
            ReleaseSky6()
            AutoSelect = True
            Exit Function
        End Try
        Try
            ' Once the chart exists, failing to create any of the other four objects aborts with
            ' False instead, because every later path needs them.
            Sky6FOVI = CreateObject("TheSky6.MyFOVs")
            Sky6Scope = CreateObject("TheSky6.RASCOMTele")
            Sky6DataWizard = CreateObject("TheSky6.DataWizard")
            Sky6Utils = CreateObject("TheSky6.Utils")
        Catch ex As Exception
            PopUp.Launch("Cannot create TheSky6 objects", Main.Location.X + Main.Size.Width / 2 - PopUp.Size.Width / 2, Main.Location.Y + Main.Height / 2 - PopUp.Size.Height / 2)
            ReleaseSky6()
            AutoSelect = False
            Exit Function
        End Try
        ' A connected telescope stops the whole procedure before any chart or FOV setting is
        ' changed, so nothing needs restoring here.
        If Sky6Scope.IsConnected Then
            PopUp.Launch("Disconnect Telescope in TheSky6", Main.Location.X + Main.Size.Width / 2 - PopUp.Size.Width / 2, Main.Location.Y + Main.Height / 2 - PopUp.Size.Height / 2)
            ReleaseSky6()
            Return False
        End If

        With Sky6Chart
            ' These two values are written back to the chart on the exit paths below, so the
            ' user's view is returned as it was found.
            PoleUpMode = .DocumentProperty(Chart_Display_Mode)
            FieldSize = .FieldOfView
        End With
        FOV_Name = ""
        ' Only the FOV whose name equals Camera.FOVI is switched on, and every other FOV is
        ' switched off, so the chart shows just the camera's frame. FOV_Name stays empty if no
        ' name matches.
        For i = 0 To Sky6FOVI.Count - 1
            If Sky6FOVI.Name(i) = Camera.FOVI Then
                FOV_Name = Sky6FOVI.Name(i)
                Try
                    Sky6FOVI.Property(Sky6FOVI.Name(i), 0, FOV_Active) = FOV_On
                    ' k keeps the matching FOV's reference setting as it was before this function
                    ' changed it; the restore blocks write it back.
                    k = Sky6FOVI.Property(Sky6FOVI.Name(i), 0, FOV_Reference)
                Catch ex As Exception
                    ' A property write or read that throws is treated as a corrupted FOV: the
                    ' chart settings saved above are put back and the function returns False.
                    PopUp.Launch("Please remove TheSky6 FOVI " + Sky6FOVI.Name(i) + " - it is corrupted" + FOV_Name, Main.Location.X + Main.Size.Width / 2 - PopUp.Size.Width / 2, Main.Location.Y + Main.Height / 2 - PopUp.Size.Height / 2)
                    'restore settings
                    Sky6FOVI.Property(FOV_Name, 0, FOV_Reference) = k
                    With Sky6Chart
                        .DocumentProperty(Chart_Display_Mode) = PoleUpMode
                        .FieldOfView = FieldSize
                        Call .Refresh()
                    End With
                    ReleaseSky6()
                    AutoSelect = False
                    Exit Function
                End Try
            Else
                Try
                    ' Even a non-matching FOV that throws when switched off ends the whole
                    ' procedure, so one bad entry blocks all modes.
                    Sky6FOVI.Property(Sky6FOVI.Name(i), 0, FOV_Active) = FOV_Off
                Catch ex As Exception
                    PopUp.Launch("Please remove TheSky6 FOVI " + Sky6FOVI.Name(i) + " - it is corrupted" + FOV_Name, Main.Location.X + Main.Size.Width / 2 - PopUp.Size.Width / 2, Main.Location.Y + Main.Height / 2 - PopUp.Size.Height / 2)
                    'restore settings
                    Sky6FOVI.Property(FOV_Name, 0, FOV_Reference) = k
                    With Sky6Chart
                        .DocumentProperty(Chart_Display_Mode) = PoleUpMode
                        .FieldOfView = FieldSize
                        Call .Refresh()
                    End With
                    ReleaseSky6()
                    AutoSelect = False
                    Exit Function
                End Try
            End If
        Next i
        ' No FOV matched Camera.FOVI. The later steps address the FOV by FOV_Name, so nothing can
        ' continue.
        If FOV_Name = "" Then
            PopUp.Launch("No FOVI named " + Camera.FOVI, Main.Location.X + Main.Size.Width / 2 - PopUp.Size.Width / 2, Main.Location.Y + Main.Height / 2 - PopUp.Size.Height / 2)
            'restore settings
            Sky6FOVI.Property(FOV_Name, 0, FOV_Reference) = k
            With Sky6Chart
                .DocumentProperty(Chart_Display_Mode) = PoleUpMode
                .FieldOfView = FieldSize
                Call .Refresh()
            End With
            ReleaseSky6()
            Return False
        End If

        ' Unguided mode: the user only frames the target. No catalogue query is made and no guide
        ' star is recorded.
        If Camera.GuidingMode = "Unguided" Then
            With Sky6FOVI
                ' The FOV reference switches to FOV_Screen while the user works. The saved k is
                ' written back before any successful return.
                .Property(FOV_Name, 0, FOV_Reference) = FOV_Screen
                With Sky6Chart
                    .DocumentProperty(Chart_Display_Mode) = Chart_Pole_Up
                    ' The chart spans StepSize times the larger of the camera field and twice
                    ' Camera.Radius, divided by 60. Diameter 60 with Radius 40 gives 30 > 40
                    ' false, so 2 * 2 * 40 / 60 = 2.67. Diameter 120 with Radius 40 gives 2 * 120
                    ' / 60 = 4.
                    .FieldOfView = IIf(Camera.FOV.Diameter / 2 > Camera.Radius, StepSize * Camera.FOV.Diameter / 60, StepSize * 2 * Camera.Radius / 60)
                    .Rotation = 0
                    .RightAscension = DSX.RA
                    .Declination = DSX.DC
                End With
                ' The frame starts at the target's stored angle with no offsets. Later comparisons
                ' against DSX.PA and LastAngle depend on this starting state.
                .Property(FOV_Name, 0, FOV_Angle) = DSX.PA
                .Property(FOV_Name, 0, FOV_EW_Offset) = 0
                .Property(FOV_Name, 0, FOV_NS_Offset) = 0
                Sky6Chart.Refresh()
                ' Each pass shows the dialog once. The loop ends only through the accept, abort or
                ' failure returns inside it.
                Do
                    Try
                        ' Find may throw when the Id is not known to the chart; the error is
                        ' ignored and the chart stays where it was centred.
                        Call Sky6Chart.Find(DSX.Id)
                    Catch ex As Exception
                    End Try
                    Text = Camera.FOVI + " Using " + Camera.GuidingMode + " Operation"
                    Message.Text = "Position as desired " + IIf(Camera.Rotator, "- rotation ok", "- do not rotate")
                    DoneButton.Visible = False
                    NextButton.Visible = False
                    RestartButton.Visible = False
                    MyCancelButton.Visible = True
                    ContinueButton.Visible = True
                    RestartButton2.Visible = True

                    ' RetCode is preset to 2 before each dialog, so a dialog closed without any
                    ' handler changing it takes the abort branch below.
                    RetCode = 2
                    TopMost = True
                    With Sky6Chart
                        ' Any FOV offsets the user made are folded into the chart centre and then
                        ' zeroed. The offsets are read as arcminutes: /60 gives degrees, /15 hours
                        ' of right ascension, and /cos(Declination) widens east-west steps away
                        ' from the equator. An east-west offset of 30 at Declination 60 moves
                        ' RightAscension by 30 / 15 / 60 / 0.5 ≈ 0.0667. A north-south offset of
                        ' 30 moves Declination by 0.5.
                        .RightAscension = .RightAscension - Sky6FOVI.Property(FOV_Name, 0, FOV_EW_Offset) / 15 / 60 / Math.Cos(.Declination * Math.PI / 180)
                        .Declination = .Declination - Sky6FOVI.Property(FOV_Name, 0, FOV_NS_Offset) / 60
                    End With
                    .Property(FOV_Name, 0, FOV_EW_Offset) = 0
                    .Property(FOV_Name, 0, FOV_NS_Offset) = 0
                    Call Sky6Chart.Refresh()
                    ' LastAngle records the angle shown in this dialog, so the accept test can
                    ' tell whether the user rotated the frame during it.
                    LastAngle = Range(.Property(FOV_Name, 0, FOV_Angle))
                    ShowDialog()

                    ' Without a rotator, the frame must still be at DSX.PA for the accept test to
                    ' run; otherwise the else branch puts the frame back.
                    If RetCode = 7 Then
                        If Camera.Rotator Or .Property(FOV_Name, 0, FOV_Angle) = DSX.PA Then
                            ' The frame is accepted only when the user left it unchanged in this
                            ' dialog. After a move or rotation, the loop folds the change into the
                            ' centre and shows the dialog again, so a second confirm is needed on
                            ' the final framing.
                            If (.Property(FOV_Name, 0, FOV_NS_Offset) = 0 And .Property(FOV_Name, 0, FOV_EW_Offset) = 0 And .Property(FOV_Name, 0, FOV_Angle) = LastAngle) Then
                                'restore previous reference angle
                                .Property(FOV_Name, 0, FOV_Reference) = k
                                With Sky6Chart
                                    .DocumentProperty(Chart_Display_Mode) = PoleUpMode
                                    .FieldOfView = FieldSize
                                    Call .Refresh()
                                    ' The chart is read after its field and display mode are
                                    ' restored, so the centre stored in DSX is the one the chart
                                    ' reports after that refresh.
                                    DSX.RA = .RightAscension
                                    DSX.DC = .Declination
                                End With
                                DSX.PA = Range(.Property(FOV_Name, 0, FOV_Angle))
                                ' Unguided targets carry no guide star, so any earlier one on the
                                ' object is cleared.
                                DSX.GuideStar = "" : DSX.GuideMag = 0
                                ReleaseSky6()
                                Session.Add(DSX)
                                PopUp.Launch(DSX.Id & " Added To Session", Main.Location.X + Main.Size.Width / 2 - PopUp.Size.Width / 2, Main.Location.Y + Main.Height / 2 - PopUp.Size.Height / 2)
                                Return True
                            End If
                        Else
                            ' A rotated frame without a rotator is reverted to the target's stored
                            ' position and angle, and the loop shows the dialog again.
                            PopUp.Launch("No rotator is available - do not rotate the FOVI", Main.Location.X + Main.Size.Width / 2 - PopUp.Size.Width / 2, Main.Location.Y + Main.Height / 2 - PopUp.Size.Height / 2)
                            With Sky6Chart
                                .RightAscension = DSX.RA
                                .Declination = DSX.DC
                            End With
                            With Sky6FOVI
                                .Property(FOV_Name, 0, FOV_Angle) = DSX.PA
                                .Property(FOV_Name, 0, FOV_EW_Offset) = 0
                                .Property(FOV_Name, 0, FOV_NS_Offset) = 0
                            End With
                        End If
                    ElseIf RetCode = 4 Then
                        ' This result discards the user's changes and puts the frame back on the
                        ' stored position and angle before the next dialog.
                        With Sky6Chart
                            .RightAscension = DSX.RA
                            .Declination = DSX.DC
                        End With
                        With Sky6FOVI
                            .Property(FOV_Name, 0, FOV_Angle) = DSX.PA
                            .Property(FOV_Name, 0, FOV_EW_Offset) = 0
                            .Property(FOV_Name, 0, FOV_NS_Offset) = 0
                        End With
                    ElseIf RetCode = 2 Then
                        ' Abort: settings are restored, the objects are released and nothing is
                        ' added to Session.
                        With Sky6FOVI
                            .Property(FOV_Name, 0, FOV_Reference) = k
                            With Sky6Chart
                                .DocumentProperty(Chart_Display_Mode) = PoleUpMode
                                .FieldOfView = FieldSize
                                Call .Refresh()
                            End With
                        End With
                        ReleaseSky6()
                        Return False
                    End If
                Loop
            End With
        ElseIf Camera.GuidingMode = "Guidescope" Then
            ' Guidescope mode: candidates are measured from a point shifted by Camera.OffsetX and
            ' Camera.OffsetY from the chart centre. Each pass re-runs the query around the current
            ' centre, and only the brightest candidate is offered.
            With Sky6FOVI
                .Property(FOV_Name, 0, FOV_Reference) = FOV_Screen
                With Sky6Chart
                    .DocumentProperty(Chart_Display_Mode) = Chart_Pole_Up
                    .FieldOfView = IIf(Camera.FOV.Diameter / 2 > Camera.Radius, StepSize * Camera.FOV.Diameter / 60, StepSize * 2 * Camera.Radius / 60)
                    .Rotation = 0
                    .RightAscension = DSX.RA
                    .Declination = DSX.DC
                End With
                .Property(FOV_Name, 0, FOV_Angle) = DSX.PA
                .Property(FOV_Name, 0, FOV_EW_Offset) = 0
                .Property(FOV_Name, 0, FOV_NS_Offset) = 0
                Sky6Chart.Refresh()
                Do
                    ' The displayed limit is the unrounded RefMagFaint less Mag_Offset, for
                    ' example 11.5; the file chosen below rounds it up.
                    WaitScreen.Text = "Finding Stars To Mag " & FormatNumber(Camera.RefMagFaint - Mag_Offset, 1)
                    WaitScreen.AbortButton.Visible = False
                    WaitScreen.PercentDone.Visible = False
                    WaitScreen.Show()
                    WaitScreen.Refresh()
                    With Sky6Chart
                        ' The user's offsets from the previous dialog are folded into the chart
                        ' centre first, so this pass's query and measurements use the moved frame.
                        .RightAscension = .RightAscension - Sky6FOVI.Property(FOV_Name, 0, FOV_EW_Offset) / 15 / 60 / Math.Cos(.Declination * Math.PI / 180)
                        .Declination = .Declination - Sky6FOVI.Property(FOV_Name, 0, FOV_NS_Offset) / 60
                    End With
                    .Property(FOV_Name, 0, FOV_EW_Offset) = 0
                    .Property(FOV_Name, 0, FOV_NS_Offset) = 0
                    Sky6Chart.Refresh()

                    With Sky6DataWizard
                        ' The catalogue file name comes from the faint limit rounded up:
                        ' RefMagFaint 11.5 with Mag_Offset 0 gives "Mag 12 Stars.dbq", and with
                        ' Mag_Offset 1 gives "Mag 11 Stars.dbq".
                        .Path = Main.Folder_Catalogs & "Mag " & FormatNumber(Math.Ceiling(Camera.RefMagFaint - Mag_Offset), 0) & " Stars.dbq"
                    End With
                    Try
                        ' A missing or unreadable query file ends the procedure after the chart
                        ' settings are restored.
                        Call Sky6DataWizard.Open()
                    Catch ex As Exception
                        'restore settings
                        .Property(FOV_Name, 0, FOV_Reference) = k
                        With Sky6Chart
                            .DocumentProperty(Chart_Display_Mode) = PoleUpMode
                            .FieldOfView = FieldSize
                            Call .Refresh()
                        End With
                        WaitScreen.Close()
                        PopUp.Launch("Cannot open TheSky6 DataWizard", Main.Location.X + Main.Size.Width / 2 - PopUp.Size.Width / 2, Main.Location.Y + Main.Height / 2 - PopUp.Size.Height / 2)
                        ReleaseSky6()
                        AutoSelect = False
                        Exit Function
                    End Try
                    Try
                        ' StarList is the result set that the following loops walk by setting
                        ' Index and reading Property values.
                        StarList = Sky6DataWizard.RunQuery
                    Catch ex As Exception
                        WaitScreen.Close()
                        PopUp.Launch("TheSky6 DataWizard query error - Terminate TheSky6", Main.Location.X + Main.Size.Width / 2 - PopUp.Size.Width / 2, Main.Location.Y + Main.Height / 2 - PopUp.Size.Height / 2)
                        'restore settings
                        .Property(FOV_Name, 0, FOV_Reference) = k
                        With Sky6Chart
                            .DocumentProperty(Chart_Display_Mode) = PoleUpMode
                            .FieldOfView = FieldSize
                            Call .Refresh()
                        End With
                        ReleaseSky6()
                        AutoSelect = False
                        Exit Function
                    End Try
                    ' Exactly 1000 results is treated as too many stars. The limit drops one
                    ' magnitude and the Do loop runs the query again, because the else branch is
                    ' skipped.
                    If StarList.Count = 1000 Then
                        Mag_Offset += 1
                        ' Retries stop once the limit would pass the bright limit. With Faint 11.5
                        ' and Bright 9, offsets 1 and 2 query at 10.5 and 9.5, and offset 3 gives
                        ' 8.5 < 9, which ends the procedure.
                        If Camera.RefMagFaint - Mag_Offset < Camera.RefMagBright Then
                            WaitScreen.Close()
                            PopUp.Launch("Too many stars - Adjust Camera Reference Magnitudes", Main.Location.X + Main.Size.Width / 2 - PopUp.Size.Width / 2, Main.Location.Y + Main.Height / 2 - PopUp.Size.Height / 2)
                            'restore settings
                            .Property(FOV_Name, 0, FOV_Reference) = k
                            With Sky6Chart
                                .DocumentProperty(Chart_Display_Mode) = PoleUpMode
                                .FieldOfView = FieldSize
                                Call .Refresh()
                            End With
                            ReleaseSky6()
                            Return False
                        End If
                    Else
                        WaitScreen.Text = "Choosing Guide Stars"
                        WaitScreen.PercentDone.Visible = True
                        WaitScreen.PercentDone.Value = 0
                        ' GuideStar and RangeStar must each hold at least StarList.Count entries
                        ' for the loops below.
                        GuideStarCount = StarList.Count
                        For i = 0 To GuideStarCount - 1
                            ' Each slot gets a new object, and RangeStar starts as a copy of the
                            ' same references; the filter below overwrites it from slot 0.
                            GuideStar(i) = New GStar_Class
                            RangeStar(i) = GuideStar(i)
                        Next i
                        For i = 0 To GuideStarCount - 1
                            StarList.Index = i
                            With GuideStar(i)
                                ' These property indices fill SAO, RA, DC and Mag. DX and AG are
                                ' then computed from the same star coordinates.
                                .SAO = StarList.Property(0)
                                .RA = StarList.Property(56)
                                .DC = StarList.Property(57)
                                .Mag = StarList.Property(65)
                                ' The reference point is the chart centre moved by the camera
                                ' offsets: OffsetX / (900 * cos(Declination)) is OffsetX / 15 / 60
                                ' corrected for declination. OffsetX 15 at Declination 0 subtracts
                                ' 0.0167 from RightAscension, and OffsetY 30 adds 0.5 to
                                ' Declination.
                                .DX = 60 * PosDX(Sky6Chart.RightAscension - Camera.OffsetX / (900 * Math.Cos(Sky6Chart.Declination * Math.PI / 180.0)), Sky6Chart.Declination + Camera.OffsetY / 60, StarList.Property(56), StarList.Property(57))
                                .AG = PosPA(Sky6Chart.RightAscension - Camera.OffsetX / (900 * Math.Cos(Sky6Chart.Declination * Math.PI / 180.0)), Sky6Chart.Declination + Camera.OffsetY / 60, StarList.Property(56), StarList.Property(57))
                            End With
                            ' The progress bar updates every tenth star only, which limits the
                            ' number of redraws on large result sets.
                            If i Mod 10 = 0 Then
                                WaitScreen.PercentDone.Value = 100 * i / GuideStarCount
                                WaitScreen.Refresh()
                            End If
                        Next i
                        WaitScreen.Close()
                        Dim ra, da, x, y As Double
                        ' x and y are the half-sides of a rectangle whose corners lie at
                        ' Camera.Radius along Camera.Angle. Radius 40 with Angle 30 gives x ≈
                        ' 34.64 and y = 20.
                        x = Camera.Radius * Math.Cos(Camera.Angle * Math.PI / 180)
                        y = Camera.Radius * Math.Sin(Camera.Angle * Math.PI / 180)
                        RangeStarCount = 0
                        For i = 0 To GuideStarCount - 1
                            ' The circle test drops any star beyond the rectangle's corners before
                            ' the direction-dependent test below.
                            If GuideStar(i).DX < Camera.Radius Then
                                da = GuideStar(i).AG
                                ' AG is folded into 0 to 90 so that one quadrant covers all four:
                                ' 250 becomes 70, 120 becomes 60, and 300 becomes 120 and then 60.
                                da = IIf(da >= 180, da - 180, da)
                                da = IIf(da >= 90, 180 - da, da)
                                ' ra is the distance to the rectangle's edge in direction da. With
                                ' x ≈ 34.64 and y = 20, da 20 gives 34.64 / cos 20 ≈ 36.86, and da
                                ' 60 gives 20 / cos 30 ≈ 23.09. A star with DX 30 is therefore
                                ' kept at da 20 but dropped at da 60.
                                If da <= Camera.Angle Then
                                    ra = x / Math.Cos(da * Math.PI / 180)
                                Else
                                    ra = y / Math.Cos((90 - da) * Math.PI / 180)
                                End If
                                If GuideStar(i).DX < ra Then
                                    RangeStar(RangeStarCount) = GuideStar(i)
                                    ' A star whose SAO is already listed is written into the next
                                    ' free slot but not counted, so the next accepted star
                                    ' overwrites it.
                                    j = 1
                                    For n = 0 To RangeStarCount - 1
                                        If RangeStar(n).SAO = GuideStar(i).SAO Then
                                            j = 0
                                        End If
                                    Next n
                                    RangeStarCount += j
                                End If
                            End If
                        Next i
                        If RangeStarCount > 0 Then
                            ' An exchange sort orders the candidates by ascending Mag, so slot 0
                            ' holds the brightest star.
                            Dim TempGuideStar As New GStar_Class
                            For i = 0 To RangeStarCount - 2
                                For n = i + 1 To RangeStarCount - 1
                                    If RangeStar(i).Mag > RangeStar(n).Mag Then
                                        TempGuideStar = RangeStar(i)
                                        RangeStar(i) = RangeStar(n)
                                        RangeStar(n) = TempGuideStar
                                    End If
                                Next n
                            Next i
                            ' Only the brightest candidate is offered here. Moving the frame and
                            ' confirming makes the loop re-query around the new centre instead of
                            ' stepping through the list.
                            i = 0
                            Try
                                Call Sky6Chart.Find(RangeStar(i).SAO)
                            Catch ex As Exception
                            End Try
                            ' A candidate brighter than RefMagBright is shown with a warning
                            ' title, and the accept test below also requires Mag to exceed
                            ' RefMagBright.
                            If RangeStar(i).Mag < Camera.RefMagBright Then
                                Text = "Warning: " + RangeStar(i).SAO + " exceeds Bright Ref Mag"
                            Else
                                Text = "Guidestar " + RangeStar(i).SAO + " mag " + FormatNumber(RangeStar(i).Mag, 1)
                            End If
                            Message.Text = "Position as desired " + IIf(Camera.Rotator, "- rotation ok", "- do not rotate")
                            DoneButton.Visible = False
                            NextButton.Visible = False
                            RestartButton.Visible = False
                            MyCancelButton.Visible = True
                            ContinueButton.Visible = True
                            RestartButton2.Visible = True

                            ' The angle is taken before the dialog opens, so any rotation made in
                            ' the dialog makes the accept test fail and the loop repeat.
                            LastAngle = Range(.Property(FOV_Name, 0, FOV_Angle))
                            TopMost = True
                            RetCode = 2
                            ShowDialog()
                            If RetCode = 7 Then
                                If Camera.Rotator Or .Property(FOV_Name, 0, FOV_Angle) = DSX.PA Then
                                    ' Acceptance needs zero offsets, an unchanged angle and a star
                                    ' fainter than RefMagBright. Otherwise the Do loop runs again,
                                    ' folding the offsets in and re-querying around the new
                                    ' centre.
                                    If (.Property(FOV_Name, 0, FOV_NS_Offset) = 0 And .Property(FOV_Name, 0, FOV_EW_Offset) = 0 And Range(.Property(FOV_Name, 0, FOV_Angle)) = LastAngle And RangeStar(i).Mag > Camera.RefMagBright) Then
                                        DSX.RA = Sky6Chart.RightAscension
                                        DSX.DC = Sky6Chart.Declination
                                        DSX.PA = Range(.Property(FOV_Name, 0, FOV_Angle))
                                        DSX.GuideStar = RangeStar(i).SAO
                                        DSX.GuideMag = RangeStar(i).MAG
                                        'restore previous reference angle
                                        .Property(FOV_Name, 0, FOV_Reference) = k
                                        With Sky6Chart
                                            .DocumentProperty(Chart_Display_Mode) = PoleUpMode
                                            .FieldOfView = FieldSize
                                            Call .Refresh()
                                        End With
                                        ReleaseSky6()
                                        Session.Add(DSX)
                                        PopUp.Launch(DSX.Id & " Added To Session", Main.Location.X + Main.Size.Width / 2 - PopUp.Size.Width / 2, Main.Location.Y + Main.Height / 2 - PopUp.Size.Height / 2)
                                        Return True
                                    End If
                                Else
                                    ' Without a rotator, a rotated frame is put back on the
                                    ' target's stored position and angle before the next pass.
                                    PopUp.Launch("No rotator is available - do not rotate the FOVI", Main.Location.X + Main.Size.Width / 2 - PopUp.Size.Width / 2, Main.Location.Y + Main.Height / 2 - PopUp.Size.Height / 2)
                                    With Sky6Chart
                                        .RightAscension = DSX.RA
                                        .Declination = DSX.DC
                                    End With
                                    With Sky6FOVI
                                        .Property(FOV_Name, 0, FOV_Angle) = DSX.PA
                                        .Property(FOV_Name, 0, FOV_EW_Offset) = 0
                                        .Property(FOV_Name, 0, FOV_NS_Offset) = 0
                                    End With
                                End If
                            ElseIf RetCode = 4 Then
                                ' This result puts the frame back on the target's stored position
                                ' and angle, and the next pass queries around it.
                                With Sky6Chart
                                    .RightAscension = DSX.RA
                                    .Declination = DSX.DC
                                End With
                                With Sky6FOVI
                                    .Property(FOV_Name, 0, FOV_Angle) = DSX.PA
                                    .Property(FOV_Name, 0, FOV_EW_Offset) = 0
                                    .Property(FOV_Name, 0, FOV_NS_Offset) = 0
                                End With
                            ElseIf RetCode = 2 Then
                                'restore settings
                                .Property(FOV_Name, 0, FOV_Reference) = k
                                ' Abort: the FOV reference and chart view are restored and nothing
                                ' is added to Session.
                                With Sky6Chart
                                    .DocumentProperty(Chart_Display_Mode) = PoleUpMode
                                    .FieldOfView = FieldSize
                                    Call .Refresh()
                                End With
                                ReleaseSky6()
                                Return False
                            End If
                        Else
                            ' No star passed the rectangle and duplicate tests, so the procedure
                            ' ends with False.
                            PopUp.Launch("No suitable stars - Adjust Camera Reference Magnitudes", Main.Location.X + Main.Size.Width / 2 - PopUp.Size.Width / 2, Main.Location.Y + Main.Height / 2 - PopUp.Size.Height / 2)
                            'restore settings
                            .Property(FOV_Name, 0, FOV_Reference) = k
                            With Sky6Chart
                                .DocumentProperty(Chart_Display_Mode) = PoleUpMode
                                .FieldOfView = FieldSize
                                Call .Refresh()
                            End With
                            ReleaseSky6()
                            Return False
                        End If
                    End If
                Loop
            End With
        Else
            ' Every other guiding mode comes here. Each pass of this outer loop re-centres on DSX,
            ' queries the catalogue, and measures each star from DSX rather than from the chart. A
            ' pass repeats only when the user moved the frame and asked to restart from there.
            Star_Found = True
            Do While Star_Found
                With Sky6FOVI
                    ' Every pass resets the frame to DSX, which the restart branches below may
                    ' have moved to the user's new centre.
                    .Property(FOV_Name, 0, FOV_Angle) = DSX.PA
                    .Property(FOV_Name, 0, FOV_Reference) = FOV_Screen
                    .Property(FOV_Name, 0, FOV_EW_Offset) = 0
                    .Property(FOV_Name, 0, FOV_NS_Offset) = 0
                    With Sky6Chart
                        .RightAscension = DSX.RA
                        .Declination = DSX.DC
                        .FieldOfView = IIf(Camera.FOV.Diameter / 2 > Camera.Radius, StepSize * Camera.FOV.Diameter / 60, StepSize * 2 * Camera.Radius / 60)
                        .DocumentProperty(Chart_Display_Mode) = Chart_Pole_Up
                        .Rotation = 0
                    End With
                    Call Sky6Chart.Refresh()
                    Try
                        Call Sky6Chart.Find(DSX.Id)
                    Catch ex As Exception
                        ' If the target cannot be found by Id, the chart is clicked at its pixel
                        ' centre so that an object still gets selected there.
                        Call Sky6Chart.ClickFind(Sky6Chart.WidthInPixels / 2, Sky6Chart.HeightInPixels / 2)
                    End Try

                    RangeStar_Found = True
                    ' RangeStar_Found is reused here as a retry flag: it is set again only when a
                    ' query returns exactly 1000 stars and the limit can still drop.
                    Do While RangeStar_Found
                        RangeStar_Found = False
                        WaitScreen.Text = "Finding Stars To Mag " & FormatNumber(Camera.RefMagFaint - Mag_Offset, 1)
                        WaitScreen.AbortButton.Visible = False
                        WaitScreen.PercentDone.Visible = False
                        WaitScreen.Show()
                        WaitScreen.Refresh()
                        With Sky6DataWizard
                            ' The file name uses the same rounding as in Guidescope mode: the
                            ' faint limit less Mag_Offset, rounded up.
                            .Path = Main.Folder_Catalogs & "Mag " & FormatNumber(Math.Ceiling(Camera.RefMagFaint - Mag_Offset), 0) & " Stars.dbq"
                            Try
                                Call .Open()
                            Catch ex As Exception
                                ' Error exits in these modes put DSX back on its starting
                                ' position, because a restart may already have moved it.
                                DSX.RA = IniRA
                                DSX.DC = IniDC
                                'restore settings
                                Sky6FOVI.Property(FOV_Name, 0, FOV_Reference) = k
                                With Sky6Chart
                                    .DocumentProperty(Chart_Display_Mode) = PoleUpMode
                                    .FieldOfView = FieldSize
                                    Call .Refresh()
                                End With
                                WaitScreen.Close()
                                PopUp.Launch("Cannot open TheSky6 DataWizard", Main.Location.X + Main.Size.Width / 2 - PopUp.Size.Width / 2, Main.Location.Y + Main.Height / 2 - PopUp.Size.Height / 2)
                                ReleaseSky6()
                                AutoSelect = False
                                Exit Function
                            End Try
                            Try
                                StarList = .RunQuery
                            Catch ex As Exception
                                DSX.RA = IniRA
                                DSX.DC = IniDC
                                'restore settings
                                Sky6FOVI.Property(FOV_Name, 0, FOV_Reference) = k
                                With Sky6Chart
                                    .DocumentProperty(Chart_Display_Mode) = PoleUpMode
                                    .FieldOfView = FieldSize
                                    Call .Refresh()
                                End With
                                WaitScreen.Close()
                                PopUp.Launch("TheSky6 DataWizard query error - Terminate TheSky6", Main.Location.X + Main.Size.Width / 2 - PopUp.Size.Width / 2, Main.Location.Y + Main.Height / 2 - PopUp.Size.Height / 2)
                                ReleaseSky6()
                                AutoSelect = False
                                Exit Function
                            End Try
                            ' Too many results lowers the limit by one magnitude and sets the
                            ' flag, so the inner loop runs the query again.
                            If StarList.Count = 1000 Then
                                Mag_Offset += 1
                                If Camera.RefMagFaint - Mag_Offset < Camera.RefMagBright Then
                                    DSX.RA = IniRA
                                    DSX.DC = IniDC
                                    WaitScreen.Close()
                                    PopUp.Launch("Too many stars - Adjust Camera Reference Magnitudes", Main.Location.X + Main.Size.Width / 2 - PopUp.Size.Width / 2, Main.Location.Y + Main.Height / 2 - PopUp.Size.Height / 2)
                                    'restore settings
                                    Sky6FOVI.Property(FOV_Name, 0, FOV_Reference) = k
                                    With Sky6Chart
                                        .DocumentProperty(Chart_Display_Mode) = PoleUpMode
                                        .FieldOfView = FieldSize
                                        Call .Refresh()
                                    End With
                                    ReleaseSky6()
                                    Return False
                                End If
                                RangeStar_Found = True
                            End If
                        End With
                    Loop

                    WaitScreen.Text = "Choosing Guide Stars"
                    WaitScreen.PercentDone.Visible = True
                    WaitScreen.PercentDone.Value = 0
                    ' The result set now has fewer than, or more than, 1000 entries, and each
                    ' entry is loaded as in Guidescope mode.
                    GuideStarCount = StarList.Count
                    For i = 0 To GuideStarCount - 1
                        GuideStar(i) = New GStar_Class
                        RangeStar(i) = GuideStar(i)
                    Next i
                    For i = 0 To GuideStarCount - 1
                        StarList.Index = i
                        With GuideStar(i)
                            .SAO = StarList.Property(0)
                            .RA = StarList.Property(56)
                            .DC = StarList.Property(57)
                            .Mag = StarList.Property(65)
                            ' DX and AG are measured from DSX itself, not from the chart centre or
                            ' any camera offset.
                            .DX = 60 * Utils.PosDX(DSX.RA, DSX.DC, StarList.Property(56), StarList.Property(57))
                            .AG = Utils.PosPA(DSX.RA, DSX.DC, StarList.Property(56), StarList.Property(57))
                        End With
                        If i Mod 10 = 0 Then
                            WaitScreen.PercentDone.Value = 100 * i / GuideStarCount
                            WaitScreen.Refresh()
                        End If
                    Next i
                    WaitScreen.Close()
                    ' Star_Found is cleared here and set again only by a restart in which the
                    ' frame was moved. That restart is what makes the outer Do While run another
                    ' pass.
                    Star_Found = False
                    ' Any mode other than these two selects nothing: Star_Found stays False, the
                    ' outer loop ends, and the function returns the False set at the start.
                    If (Camera.GuidingMode = "Off Axis Guided" Or Camera.GuidingMode = "Self Guided") Then
                        If Camera.Rotator Then
                            Dim Scale_Offset As Integer
                            ' This is already inside the rotator branch, so Scale_Offset is always
                            ' 25.
                            Scale_Offset = IIf(Camera.Rotator, 25, 50)
                            RangeStarCount = 0
                            For i = 0 To GuideStarCount - 1
                                ' The band allows DX within 25% of Camera.Radius, so Radius 40
                                ' keeps 30 < DX < 50, and Mag within the reference limits
                                ' inclusive.
                                If (GuideStar(i).DX > Camera.Radius * (1 - Scale_Offset / 100) And GuideStar(i).DX < Camera.Radius * (1 + Scale_Offset / 100) And GuideStar(i).Mag >= Camera.RefMagBright And GuideStar(i).mag <= Camera.RefMagFaint) Then
                                    RangeStar(RangeStarCount) = GuideStar(i)
                                    j = 1
                                    For n = 0 To RangeStarCount - 1
                                        If RangeStar(n).SAO = GuideStar(i).SAO Then
                                            j = 0
                                        End If
                                    Next n
                                    RangeStarCount += j
                                End If
                            Next i
                            WaitScreen.Close()
                            If RangeStarCount > 0 Then
                                ' Candidates are sorted by ascending Mag, so the dialog offers the
                                ' brightest first.
                                Dim TempGuideStar As New GStar_Class
                                For i = 0 To RangeStarCount - 2
                                    For n = i + 1 To RangeStarCount - 1
                                        If RangeStar(i).Mag > RangeStar(n).Mag Then
                                            TempGuideStar = RangeStar(i)
                                            RangeStar(i) = RangeStar(n)
                                            RangeStar(n) = TempGuideStar
                                        End If
                                    Next n
                                Next i
                                i = 0
                                Do Until Star_Found
                                    With Sky6Chart
                                        ' The chart centre is placed at distance Camera.Radius -
                                        ' DX from the target along the star's AG, as computed by
                                        ' Utils.PosRA and Utils.PosDC. A star with DX equal to
                                        ' Radius leaves the centre on the target.
                                        .RightAscension = Utils.PosRA(DSX.RA, DSX.DC, Camera.Radius - RangeStar(i).DX, RangeStar(i).AG)
                                        .Declination = Utils.PosDC(DSX.RA, DSX.DC, Camera.Radius - RangeStar(i).DX, RangeStar(i).AG)
                                        .FieldOfView = IIf(Camera.FOV.Diameter / 2 > Camera.Radius, StepSize * Camera.FOV.Diameter / 60, StepSize * 2 * Camera.Radius / 60)
                                        .DocumentProperty(Chart_Display_Mode) = Chart_Pole_Up
                                        .Rotation = 0
                                    End With
                                    With Sky6FOVI
                                        ' The frame is rotated to the star's AG less Camera.Angle,
                                        ' which the rotator allows in this branch.
                                        .Property(FOV_Name, 0, FOV_Angle) = Range(CDbl(RangeStar(i).AG) - Camera.Angle)
                                        .Property(FOV_Name, 0, FOV_EW_Offset) = 0
                                        .Property(FOV_Name, 0, FOV_NS_Offset) = 0
                                    End With
                                    Call Sky6Chart.Refresh()
                                    ' The centre and angle are recorded after the refresh, so the
                                    ' restart result can tell whether the user changed anything.
                                    R1 = Sky6Chart.RightAscension
                                    DC1 = Sky6Chart.Declination
                                    With Sky6FOVI
                                        RI = .Property(FOV_Name, 0, FOV_Angle)
                                    End With

                                    Try
                                        Call Sky6Chart.Find(RangeStar(i).SAO)
                                    Catch ex As Exception
                                    End Try

                                    ' The title shows the candidate's place in the sorted list,
                                    ' for example "(2 of 5)".
                                    Text = "Guidestar " + RangeStar(i).SAO + " mag " + FormatNumber(RangeStar(i).Mag, 1) + " (" + (i + 1).ToString + " of " + RangeStarCount.ToString + ")"
                                    Message.Text = "Position as desired " + IIf(Camera.Rotator, "- rotation ok", "- do not rotate") + " - keep guide star in guide box"
                                    DoneButton.Visible = True
                                    NextButton.Visible = True
                                    RestartButton.Visible = True
                                    MyCancelButton.Visible = True
                                    ContinueButton.Visible = False
                                    RestartButton2.Visible = False

                                    RetCode = 2
                                    TopMost = True
                                    ShowDialog()

                                    ' Accept: the centre is taken with the user's offsets
                                    ' subtracted, using the same arcminute conversion as above.
                                    ' The angle comes from the frame as left.
                                    If RetCode = 6 Then
                                        DSX.RA = Sky6Chart.RightAscension - Sky6FOVI.Property(FOV_Name, 0, FOV_EW_Offset) / 15 / 60 / Math.Cos(Sky6Chart.Declination * Math.PI / 180)
                                        DSX.DC = Sky6Chart.Declination - Sky6FOVI.Property(FOV_Name, 0, FOV_NS_Offset) / 60
                                        DSX.PA = Range(Sky6FOVI.Property(FOV_Name, 0, FOV_Angle))
                                        DSX.GuideStar = RangeStar(i).SAO
                                        DSX.GuideMag = RangeStar(i).MAG
                                        ' The chart is shown once at the accepted framing with the
                                        ' guide star found, and then restored to the user's saved
                                        ' view.
                                        With Sky6Chart
                                            .RightAscension = DSX.RA
                                            .Declination = DSX.DC
                                            .FieldOfView = IIf(Camera.FOV.Diameter / 2 > Camera.Radius, StepSize * Camera.FOV.Diameter / 60, StepSize * 2 * Camera.Radius / 60)
                                            .DocumentProperty(Chart_Display_Mode) = Chart_Pole_Up
                                            .Rotation = 0
                                        End With
                                        With Sky6FOVI
                                            .Property(FOV_Name, 0, FOV_Angle) = DSX.PA
                                            .Property(FOV_Name, 0, FOV_EW_Offset) = 0
                                            .Property(FOV_Name, 0, FOV_NS_Offset) = 0
                                        End With
                                        Call Sky6Chart.Refresh()
                                        Try
                                            Call Sky6Chart.Find(DSX.GuideStar)
                                        Catch ex As Exception
                                        End Try
                                        With Sky6FOVI
                                            'restore previous reference angle
                                            .Property(FOV_Name, 0, FOV_Reference) = k
                                            With Sky6Chart
                                                .DocumentProperty(Chart_Display_Mode) = PoleUpMode
                                                .FieldOfView = FieldSize
                                                Call .Refresh()
                                            End With
                                            ReleaseSky6()
                                            Session.Add(DSX)
                                            PopUp.Launch(DSX.Id & " Added To Session", Main.Location.X + Main.Size.Width / 2 - PopUp.Size.Width / 2, Main.Location.Y + Main.Height / 2 - PopUp.Size.Height / 2)
                                        End With
                                        Return True
                                    ElseIf RetCode = 7 Then
                                        ' This steps to the next candidate and wraps at the end:
                                        ' with 3 candidates, i = 2 returns to 0.
                                        i = (i + 1) Mod RangeStarCount
                                    ElseIf RetCode = 4 Then
                                        With Sky6Chart
                                            ' If the offset-corrected centre and the angle still
                                            ' equal the recorded R1, DC1 and RI, nothing changes
                                            ' and the list restarts at the first star. Otherwise
                                            ' DSX moves to the new centre, and the outer loop
                                            ' re-queries around it.
                                            If Not (.RightAscension - Sky6FOVI.Property(FOV_Name, 0, FOV_EW_Offset) / 15 / 60 / Math.Cos(.Declination * Math.PI / 180) = R1 And .Declination - Sky6FOVI.Property(FOV_Name, 0, FOV_NS_Offset) / 60 = DC1 And Sky6FOVI.Property(FOV_Name, 0, FOV_Angle) = RI) Then
                                                DSX.RA = .RightAscension - Sky6FOVI.Property(FOV_Name, 0, FOV_EW_Offset) / 15 / 60 / Math.Cos(.Declination * Math.PI / 180)
                                                DSX.DC = .Declination - Sky6FOVI.Property(FOV_Name, 0, FOV_NS_Offset) / 60
                                                Star_Found = True
                                            End If
                                        End With
                                        i = 0
                                    ElseIf RetCode = 2 Then
                                        ' Cancel puts DSX back on its starting position before the
                                        ' view is restored.
                                        DSX.RA = IniRA
                                        DSX.DC = IniDC
                                        'restore settings
                                        With Sky6FOVI
                                            .Property(FOV_Name, 0, FOV_Reference) = k
                                            With Sky6Chart
                                                .DocumentProperty(Chart_Display_Mode) = PoleUpMode
                                                .FieldOfView = FieldSize
                                                Call .Refresh()
                                            End With
                                            ReleaseSky6()
                                            Return False
                                        End With
                                    End If
                                Loop
                            Else
                                ' No star fell in the band, so DSX is reset, the view restored,
                                ' and the procedure ends with False.
                                DSX.RA = IniRA
                                DSX.DC = IniDC
                                'restore settings
                                With Sky6FOVI
                                    .Property(FOV_Name, 0, FOV_Reference) = k
                                    PopUp.Launch("No suitable stars - Adjust Camera Reference Magnitudes", Main.Location.X + Main.Size.Width / 2 - PopUp.Size.Width / 2, Main.Location.Y + Main.Height / 2 - PopUp.Size.Height / 2)
                                End With
                                Sky6FOVI.Property(FOV_Name, 0, FOV_Reference) = k
                                With Sky6Chart
                                    .DocumentProperty(Chart_Display_Mode) = PoleUpMode
                                    .FieldOfView = FieldSize
                                    Call .Refresh()
                                End With
                                ReleaseSky6()
                                Return False
                            End If
                        Else
                            ' Without a rotator, the frame stays at DSX.PA. The guide star must
                            ' then lie near Camera.Radius in the direction Camera.Angle +
                            ' Camera.InitPA, as filtered below.
                            Dim RefAngle As Double
                            Dim RangeStarInt, MaxAngle As Integer
                            ' The same 40 serves as an angle limit in degrees and as a percentage
                            ' band on DX in the filter.
                            MaxAngle = 40
                            RangeStarCount = 0
                            For i = 0 To GuideStarCount - 1
                                ' Keeps stars within MaxAngle (40) degrees of Range(Camera.Angle +
                                ' Camera.InitPA). The same 40, read as a percentage, limits DX to
                                ' 0.6 to 1.4 of Camera.Radius (Radius 40 gives 24 to 56).
                                ' Magnitude must lie strictly between the two reference
                                ' magnitudes. The - 360 and + 360 terms catch a wrap: AG 350
                                ' against a reference of 10 gives |350 - 10 - 360| = 20, and AG 10
                                ' against 350 gives |10 - 350 + 360| = 20.
                                If (Math.Abs(GuideStar(i).AG - Range(Camera.Angle + Camera.InitPA)) < MaxAngle Or Math.Abs(GuideStar(i).AG - Range(Camera.Angle + Camera.InitPA) - 360) < MaxAngle Or Math.Abs(GuideStar(i).AG - Range(Camera.Angle + Camera.InitPA) + 360) < MaxAngle) And GuideStar(i).DX > Camera.Radius * (1 - MaxAngle / 100) And GuideStar(i).DX < Camera.Radius * (1 + MaxAngle / 100) And GuideStar(i).Mag > Camera.RefMagBright And GuideStar(i).mag < Camera.RefMagFaint Then
                                    RangeStar(RangeStarCount) = GuideStar(i)
                                    j = 1
                                    For n = 0 To RangeStarCount - 1
                                        If RangeStar(n).SAO = GuideStar(i).SAO Then
                                            j = 0
                                        End If
                                    Next n
                                    RangeStarCount += j
                                End If
                            Next i
                            RefAngle = Camera.Angle
                            RangeStarInt = RangeStarCount
                            WaitScreen.Close()
                            If RangeStarCount > 0 Then
                                Dim TempGuideStar As GStar_Class
                                ' Candidates are sorted as in the other branches, brightest first.
                                For i = 0 To RangeStarCount - 2
                                    For n = i + 1 To RangeStarCount - 1
                                        If RangeStar(i).Mag > RangeStar(n).Mag Then
                                            TempGuideStar = RangeStar(i)
                                            RangeStar(i) = RangeStar(n)
                                            RangeStar(n) = TempGuideStar
                                        End If
                                    Next n
                                Next i

                                i = 0
                                Do Until Star_Found
                                    With Sky6Chart
                                        ' The centre is placed at Camera.Radius from the candidate
                                        ' star along Range(Camera.Angle + Camera.InitPA). Unlike
                                        ' the rotator branch, this position depends on the star
                                        ' rather than on DSX.
                                        .RightAscension = Utils.PosRA(RangeStar(i).RA, RangeStar(i).DC, Camera.Radius, Range(Camera.Angle + Camera.InitPA))
                                        .Declination = Utils.PosDC(RangeStar(i).RA, RangeStar(i).DC, Camera.Radius, Range(Camera.Angle + Camera.InitPA))
                                        .FieldOfView = IIf(Camera.FOV.Diameter / 2 > Camera.Radius, StepSize * Camera.FOV.Diameter / 60, StepSize * 2 * Camera.Radius / 60)
                                        .DocumentProperty(Chart_Display_Mode) = Chart_Pole_Up
                                        .Rotation = 0
                                    End With
                                    With Sky6FOVI
                                        ' The frame keeps DSX.PA because there is no rotator, and
                                        ' the accept test below checks that it was not rotated.
                                        .Property(FOV_Name, 0, FOV_Angle) = DSX.PA
                                        .Property(FOV_Name, 0, FOV_EW_Offset) = 0
                                        .Property(FOV_Name, 0, FOV_NS_Offset) = 0
                                    End With
                                    Call Sky6Chart.Refresh()
                                    R1 = Sky6Chart.RightAscension
                                    DC1 = Sky6Chart.Declination
                                    With Sky6FOVI
                                        RI = .Property(FOV_Name, 0, FOV_Angle)
                                    End With
                                    Try
                                        Call Sky6Chart.Find(RangeStar(i).SAO)
                                    Catch ex As Exception
                                    End Try

                                    Text = "Guidestar " + RangeStar(i).SAO + " mag " + FormatNumber(RangeStar(i).Mag, 1) + " (" + (i + 1).ToString + " of " + RangeStarCount.ToString + ")"
                                    Message.Text = "Position as desired " + IIf(Camera.Rotator, "- rotation ok", "- do not rotate") + " - keep guide star in guide box"
                                    DoneButton.Visible = True
                                    NextButton.Visible = True
                                    RestartButton.Visible = True
                                    MyCancelButton.Visible = True
                                    ContinueButton.Visible = False
                                    RestartButton2.Visible = False

                                    RetCode = 2
                                    TopMost = True
                                    ShowDialog()

                                    ' Acceptance requires the frame angle to equal DSX.PA exactly.
                                    ' Otherwise a popup warns the user and the same candidate is
                                    ' offered again.
                                    If RetCode = 6 Then
                                        With Sky6FOVI
                                            If .Property(FOV_Name, 0, FOV_Angle) = DSX.PA Then
                                                ' The accepted centre subtracts the user's offsets,
                                                ' as in the rotator branch. The angle stays at the
                                                ' target's stored value.
                                                DSX.RA = Sky6Chart.RightAscension - Sky6FOVI.Property(FOV_Name, 0, FOV_EW_Offset) / 15 / 60 / Math.Cos(Sky6Chart.Declination * Math.PI / 180)
                                                DSX.DC = Sky6Chart.Declination - Sky6FOVI.Property(FOV_Name, 0, FOV_NS_Offset) / 60
                                                DSX.PA = DSX.PA
                                                DSX.GuideStar = RangeStar(i).SAO
                                                DSX.GuideMag = RangeStar(i).MAG
                                                With Sky6Chart
                                                    .RightAscension = DSX.RA
                                                    .Declination = DSX.DC
                                                    .FieldOfView = IIf(Camera.FOV.Diameter / 2 > Camera.Radius, StepSize * Camera.FOV.Diameter / 60, StepSize * 2 * Camera.Radius / 60)
                                                    .DocumentProperty(Chart_Display_Mode) = Chart_Pole_Up
                                                    .Rotation = 0
                                                End With
                                                .Property(FOV_Name, 0, FOV_Angle) = DSX.PA
                                                .Property(FOV_Name, 0, FOV_EW_Offset) = 0
                                                .Property(FOV_Name, 0, FOV_NS_Offset) = 0
                                                Call Sky6Chart.Refresh()
                                                Try
                                                    Call Sky6Chart.Find(DSX.GuideStar)
                                                Catch ex As Exception
                                                End Try
                                                'restore previous reference angle
                                                .Property(FOV_Name, 0, FOV_Reference) = k
                                                With Sky6Chart
                                                    .DocumentProperty(Chart_Display_Mode) = PoleUpMode
                                                    .FieldOfView = FieldSize
                                                    Call .Refresh()
                                                End With
                                                ReleaseSky6()
                                                Session.Add(DSX)
                                                PopUp.Launch(DSX.Id & " Added To Session", Main.Location.X + Main.Size.Width / 2 - PopUp.Size.Width / 2, Main.Location.Y + Main.Height / 2 - PopUp.Size.Height / 2)
                                                Return True
                                            Else
                                                ' i is left unchanged here, so the loop shows the
                                                ' same candidate again from its computed position
                                                ' and angle.
                                                PopUp.Launch("No rotator is available - do not rotate the FOVI", Main.Location.X + Main.Size.Width / 2 - PopUp.Size.Width / 2, Main.Location.Y + Main.Height / 2 - PopUp.Size.Height / 2)
                                            End If
                                        End With
                                    ElseIf RetCode = 7 Then
                                        ' This steps to the next candidate, wrapping to the first
                                        ' after the last.
                                        i = (i + 1) Mod RangeStarCount
                                    ElseIf RetCode = 4 Then
                                        With Sky6Chart
                                            ' As in the rotator branch, only a moved or rotated
                                            ' frame updates DSX and triggers a fresh query around
                                            ' it. An unchanged frame restarts the list at its
                                            ' first star.
                                            If Not (.RightAscension - Sky6FOVI.Property(FOV_Name, 0, FOV_EW_Offset) / 15 / 60 / Math.Cos(.Declination * Math.PI / 180) = R1 And .Declination - Sky6FOVI.Property(FOV_Name, 0, FOV_NS_Offset) / 60 = DC1 And Sky6FOVI.Property(FOV_Name, 0, FOV_Angle) = RI) Then
                                                DSX.RA = .RightAscension - Sky6FOVI.Property(FOV_Name, 0, FOV_EW_Offset) / 15 / 60 / Math.Cos(.Declination * Math.PI / 180)
                                                DSX.DC = .Declination - Sky6FOVI.Property(FOV_Name, 0, FOV_NS_Offset) / 60
                                                Star_Found = True
                                            End If
                                        End With
                                        i = 0
                                    ElseIf RetCode = 2 Then
                                        ' Cancel puts DSX back on its starting position, then
                                        ' restores the view and returns False.
                                        DSX.RA = IniRA
                                        DSX.DC = IniDC
                                        'restore settings
                                        With Sky6FOVI
                                            .Property(FOV_Name, 0, FOV_Reference) = k
                                            With Sky6Chart
                                                .DocumentProperty(Chart_Display_Mode) = PoleUpMode
                                                .FieldOfView = FieldSize
                                                Call .Refresh()
                                            End With
                                            ReleaseSky6()
                                            Return False
                                        End With
                                    End If
                                Loop
                            Else
                                ' No star met the angle, distance and magnitude limits, so the
                                ' procedure ends with False after the view is restored.
                                DSX.RA = IniRA
                                DSX.DC = IniDC
                                'restore settings
                                With Sky6FOVI
                                    .Property(FOV_Name, 0, FOV_Reference) = k
                                    With Sky6Chart
                                        .DocumentProperty(Chart_Display_Mode) = PoleUpMode
                                        .FieldOfView = FieldSize
                                        Call .Refresh()
                                    End With
                                    PopUp.Launch("No suitable stars - Adjust Camera Reference Magnitudes", Main.Location.X + Main.Size.Width / 2 - PopUp.Size.Width / 2, Main.Location.Y + Main.Height / 2 - PopUp.Size.Height / 2)
                                    ReleaseSky6()
                                    Return False
                                End With
                            End If
                        End If
                    End If
                End With
            Loop
        End If

    End Function
End Class
End Namespace
