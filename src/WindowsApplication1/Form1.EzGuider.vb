' Guides the user through aiming the imaging and guide camera at the current target, using
' TheSky6's star chart, its FOV indicators and its telescope control, all created late-bound
' through COM. It requires exactly one active FOVI and saves that FOVI's angle, reference and
' offsets into Camera, then zeroes them so the chart can be used to measure positions. It
' calibrates the guider offset when the FOVI is new, and can plate-solve a FITS image with
' PinPoint to set the FOVI angle and Plate_Scale. It then derives shifted target coordinates and a
' rotation angle, and stores them with the chosen guide star in the Catalog_* arrays indexed by
' Target_List(Target). If the user confirms, it slews the telescope. Each exit releases the COM
' objects, and most exits first write the saved FOVI values back.
Imports System.Math
Imports System.Runtime.InteropServices

Namespace WindowsApplication1
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '-----------------------------------------------------------------------------------------------------------------
    ' Main sub routine that implements the CCD EZ-Guider
    '-----------------------------------------------------------------------------------------------------------------
    Sub EZ_Guider()
        'Requires TheSky6, telescope, FOVI and PinPoint
        '-----------------------------------------------------------------------------------------------------------------
        ' Initialization
        '-----------------------------------------------------------------------------------------------------------------
        Dim TSX As Object
        ' Every variable is declared As Object, so all calls on TSX, FOVI, Telescope and PinPoint
        ' are late-bound and are checked only at run time.
        Dim FOVI As Object
        Dim Telescope As Object
        Dim FOVI_Name As Object
        Dim Target_RA As Object
        Dim Target_DC As Object
        Dim G_Star_Name As Object
        Dim G_Star_Mag As Object
        Dim G_Star_Class As Object
        Dim Angle As Object
        Dim DEC As Object
        Dim RA As Object
        Dim FOVI_Pos As Object
        Dim Status As Object
        Dim DR As Object
        Dim DA As Object
        Dim i As Object
        ' The array declared here is replaced by the array that Precess returns, and then by the
        ' one from Nutate; only elements 0 and 1 are used, as RA and Dec for the slew.
        Dim coords(2) As Object
        '-----------------------------------------------------------------------------------------------------------------
        If Target_Count > 0 Then
            ' This code runs only when Target_Count is above zero; with no targets the routine
            ' does nothing.
            TSX = ""
            FOVI = ""
            Telescope = ""
            '-----------------------------------------------------------------------------------------------------------------
            ' Connect to TSX
            '-----------------------------------------------------------------------------------------------------------------
            Try
                ' If any of the three COM objects cannot be created, the planetarium setting
                ' becomes "None", the EZ_Guide control is disabled and the settings file is saved,
                ' so the failure persists beyond this run.
                TSX = CreateObject("TheSky6.StarChart")
            Catch Ex As Exception
                MsgBox("Cannot create TheSky6 StarChart object")
                Site_Planetarium = "None"
                EZ_Guide.Enabled = False
                Save_Parameters_File(Settings_File)
                Exit Sub
            End Try
            Try
                FOVI = CreateObject("TheSky6.MyFOVs")
            Catch Ex As Exception
                MsgBox("Cannot create TheSky6 FOVI object")
                Site_Planetarium = "None"
                EZ_Guide.Enabled = False
                Save_Parameters_File(Settings_File)
                ' Only the objects already created are released on each failure path, which is why
                ' this list grows with each step.
                Marshal.ReleaseComObject(TSX)
                Exit Sub
            End Try
            Try
                Telescope = CreateObject("TheSky6.RASCOMTele")
            Catch Ex As Exception
                MsgBox("Cannot create TheSky6 Telescope object")
                Site_Planetarium = "None"
                EZ_Guide.Enabled = False
                Save_Parameters_File(Settings_File)
                Marshal.ReleaseComObject(TSX)
                Marshal.ReleaseComObject(FOVI)
                Exit Sub
            End Try
            ' The mount is disconnected before the work starts. The loop below keeps showing the
            ' dialog while TheSky6 still reports a connection, and any result other than Cancel
            ' checks again.
            Telescope.Disconnect()
            '-----------------------------------------------------------------------------------------------------------------
            ' Telescope connected GUI
            '-----------------------------------------------------------------------------------------------------------------
            Do While Telescope.IsConnected
                Status = "Telescope is connected" & vbNewLine & vbNewLine
                Status = Status + "- Disconnect telescope" & vbNewLine
                Status = Status + "- Press Continue"
                EZ_Guide_3.GUI_MSG.Text = Status
                EZ_Guide_3.Recal_Button.Visible = False
                EZ_Guide_3.Get_FITS.Visible = False
                If EZ_Guide_3.ShowDialog = DialogResult.Cancel Then
                    Marshal.ReleaseComObject(TSX)
                    Marshal.ReleaseComObject(Telescope)
                    Marshal.ReleaseComObject(FOVI)
                    Exit Sub
                End If
            Loop
            '-----------------------------------------------------------------------------------------------------------------
            ' Check if FOV is on
            '-----------------------------------------------------------------------------------------------------------------
            FOVI_Name = ""
            ' FOVI_Name is used as a three-state marker: "" means no FOVI is on, a real name means
            ' exactly one is on, and a single space means a second active FOVI was found. For
            ' example, two active FOVIs give " ". The loop repeats until exactly one FOVI is on.
            Do While FOVI_Name = ""
                For i = 0 To FOVI.Count - 1
                    ' Each FOVI is looked up by name and index 0, and counts as active when its
                    ' FOV_Active property equals FOV_On.
                    If FOVI.Property(FOVI.Name(i), 0, FOV_Active) = FOV_On Then
                        If FOVI_Name = "" Then
                            FOVI_Name = FOVI.Name(i)
                        Else
                            FOVI_Name = " "
                        End If
                    End If
                Next
                If FOVI_Name = "" Then
                    Status = "No FOVI are on in TheSky6" & vbNewLine & vbNewLine
                    Status = Status + "- Turn on an FOVI" & vbNewLine
                    Status = Status + "- Press continue"
                    EZ_Guide_3.GUI_MSG.Text = Status
                    EZ_Guide_3.Recal_Button.Visible = False
                    EZ_Guide_3.Get_FITS.Visible = False
                    If EZ_Guide_3.ShowDialog = DialogResult.Cancel Then
                        Marshal.ReleaseComObject(TSX)
                        Marshal.ReleaseComObject(Telescope)
                        Marshal.ReleaseComObject(FOVI)
                        Exit Sub
                    End If
                    ' The marker is reset after Continue so that the outer loop scans the FOVI
                    ' list again instead of leaving.
                    FOVI_Name = ""
                End If
                If FOVI_Name = " " Then
                    Status = "Multiple FOVI are on in TheSky6" & vbNewLine & vbNewLine
                    Status = Status + "- Turn on only one FOVI" & vbNewLine
                    Status = Status + "- Press continue"
                    EZ_Guide_3.GUI_MSG.Text = Status
                    EZ_Guide_3.Recal_Button.Visible = False
                    EZ_Guide_3.Get_FITS.Visible = False
                    If EZ_Guide_3.ShowDialog = DialogResult.Cancel Then
                        Marshal.ReleaseComObject(TSX)
                        Marshal.ReleaseComObject(Telescope)
                        Marshal.ReleaseComObject(FOVI)
                        Exit Sub
                    End If
                    ' Without this reset the single-space marker would end the loop and be used as
                    ' a FOVI name.
                    FOVI_Name = ""
                End If
            Loop
            '-------------------------------------------------------------------------
            ' Read current FOVI parameters into the FOVI GUI object
            '-------------------------------------------------------------------------
            Camera.Angle = FOVI.Property(FOVI_Name, 0, FOV_Angle)
            Camera.Reference = FOVI.Property(FOVI_Name, 0, FOV_Reference)
            Camera.EW_Offset = FOVI.Property(FOVI_Name, 0, FOV_EW_Offset)
            Camera.NS_Offset = FOVI.Property(FOVI_Name, 0, FOV_NS_Offset)
            '-------------------------------------------------------------------------
            ' Zero the FOVI parameters
            '-------------------------------------------------------------------------
            FOVI.Property(FOVI_Name, 0, FOV_Angle) = CDbl(-Camera.Def_Ang)
            FOVI.Property(FOVI_Name, 0, FOV_Reference) = FOV_Screen
            FOVI.Property(FOVI_Name, 0, FOV_EW_Offset) = 0
            FOVI.Property(FOVI_Name, 0, FOV_NS_Offset) = 0
            ' Camera.Scale is read after zeroing and sets every chart field of view below, at 2.5
            ' times this value.
            Camera.Scale = FOVI.Property(FOVI_Name, 0, FOV_Scale)
            '-----------------------------------------------------------------------------------------------------------------
            ' Determines if FOVI was calibrated
            '-----------------------------------------------------------------------------------------------------------------
            If Not FOVI_Name = Camera.Name Then
                EZ_Guide_1.Camera = FOVI_Name
                EZ_Guide_1.TextBox1.Text = "Select positioning mode for" + vbNewLine + FOVI_Name
                ' The chart is placed at RA 12h, Dec 0 with pole up and no rotation, so any
                ' recentring the user does can be read back as an offset from that fixed point.
                TSX.RightAscension = 12.0
                TSX.Declination = 0
                TSX.FieldOfView = 2.5 * Camera.Scale
                TSX.DocumentProperty(Chart_Display_Mode) = Chart_Pole_Up
                TSX.Rotation = 0
                TSX.Refresh()
                DR = EZ_Guide_1.ShowDialog()
                ' Only a Yes answer shows the centring instructions. Any other result except
                ' Cancel goes straight to the Else branch with the chart still at 12h/0, which
                ' gives DR = DA = 0 and a Guider_Offset of zero.
                If DR = Windows.Forms.DialogResult.Yes Then
                    TSX.Refresh()
                    Status = FOVI_Name + " calibration" + vbNewLine + vbNewLine
                    Status = Status + "- Right click in the" & vbNewLine
                    Status = Status + "  center of the guidebox" & vbNewLine
                    Status = Status + "- Left click on CENTER in" & vbNewLine
                    Status = Status + "  the popup that appears" & vbNewLine
                    Status = Status + "- Press continue" + vbNewLine + vbNewLine
                    EZ_Guide_3.GUI_MSG.Text = Status
                    EZ_Guide_3.Recal_Button.Visible = False
                    EZ_Guide_3.Get_FITS.Visible = False
                    DR = EZ_Guide_3.ShowDialog()
                End If
                If DR = Windows.Forms.DialogResult.Cancel Then
                    FOVI.Property(FOVI_Name, 0, FOV_Angle) = Camera.Angle
                    FOVI.Property(FOVI_Name, 0, FOV_Reference) = Camera.Reference
                    FOVI.Property(FOVI_Name, 0, FOV_EW_Offset) = Camera.EW_Offset
                    FOVI.Property(FOVI_Name, 0, FOV_NS_Offset) = Camera.NS_Offset
                    TSX.Refresh()
                    Marshal.ReleaseComObject(TSX)
                    Marshal.ReleaseComObject(Telescope)
                    Marshal.ReleaseComObject(FOVI)
                    Refresh_GUI()
                    Exit Sub
                Else
                    Camera.Name = FOVI_Name
                    ' DR is the north offset and DA the east offset, both in arcminutes (degrees ×
                    ' 60; hours × 900 × cos Dec). For example, the chart recentred at 12.01h, Dec
                    ' 0.2 gives DR = 12 and DA ≈ 9, so Guider_Offset = 15 and Guider_Angle =
                    ' atan2(9, 12) ≈ 36.87°, passed through Range.
                    DR = 60 * TSX.Declination
                    DA = 900 * (TSX.RightAscension - 12.0) * Cos(0.017453292519943295 * TSX.Declination)
                    Camera.Guider_Offset = Sqrt(DR * DR + DA * DA)
                    Camera.Guider_Angle = Range(57.29577951308232 * Atan2(DA, DR))
                    Refresh_GUI()
                    ' The settings are saved so the new calibration holds for later runs.
                    Call Save_Parameters_File(Settings_File)
                End If
            End If
            '-------------------------------------------------------------------------
            ' Calibrate, pre-select guide star, extract guidestar and verify pointing
            '-------------------------------------------------------------------------
            Catalog_RA(Target_List(Target)) = Catalog_RAX(Target_List(Target))
            Catalog_DC(Target_List(Target)) = Catalog_DCX(Target_List(Target))
            Catalog_Angle(Target_List(Target)) = Camera.Def_Ang
            Catalog_GuideStar_Name(Target_List(Target)) = "?"
            Catalog_Guidestar_Mag(Target_List(Target)) = 99
            Catalog_Guidestar_Class(Target_List(Target)) = "?"
            ' Clear current calibrations

            Call Refresh_GUI()
            ' FOVI_Pos holds the catalog ID for now; in the guider branch it is replaced by a
            ' ClickFind result.
            FOVI_Pos = Catalog_ID(Target_List(Target))
            Target_RA = Catalog_RA(Target_List(Target))
            Target_DC = Catalog_DC(Target_List(Target))
            G_Star_Name = Catalog_GuideStar_Name(Target_List(Target))
            G_Star_Mag = Catalog_Guidestar_Mag(Target_List(Target))
            G_Star_Class = Catalog_Guidestar_Class(Target_List(Target))
            'Get current target and guide star from catalog
            ' Goto target at current resolution
            '-----------------------------------------------------------------------------------------------------------------
            TSX.RightAscension = Target_RA
            TSX.Declination = Target_DC
            TSX.FieldOfView = 2.5 * Camera.Scale
            TSX.DocumentProperty(Chart_Display_Mode) = Chart_Pole_Up
            TSX.Rotation = 0

            TSX.Refresh()

            ' A nonzero Guider_Offset means a separate guide scope, and a zero offset means the
            ' same scope. In both branches Cancel restores the settings and exits, Abort clears
            ' Camera.Name and restarts the routine, and any other result continues.
            If Not Camera.Guider_Offset = 0 Then
                '---------------------------------------------------------------------------------------------------------------
                ' Guide scope is different from imager, need to recalibrate guide scope parallel to imager
                '-----------------------------------------------------------------------------------------------------------------
                Status = "Setup for " + Catalog_ID(Target_List(Target)) + vbNewLine + vbNewLine
                Status = Status + "- Choose and right click on" & vbNewLine
                Status = Status + "  a guidestar" & vbNewLine
                Status = Status + "- Left click on CENTER in" & vbNewLine
                Status = Status + "  the popup that appears" & vbNewLine
                Status = Status + "- Press continue" + vbNewLine + vbNewLine
                EZ_Guide_3.GUI_MSG.Text = Status
                ' Recal_Button is shown here so the user can ask for recalibration from this
                ' dialog.
                EZ_Guide_3.Recal_Button.Visible = True
                EZ_Guide_3.Get_FITS.Visible = False
                DR = EZ_Guide_3.ShowDialog()
                If DR = Windows.Forms.DialogResult.Cancel Then
                    '-----------------------------------------------------------------------------------------------------------------
                    ' Reset if guide calibration is cancelled
                    '-----------------------------------------------------------------------------------------------------------------
                    FOVI.Property(FOVI_Name, 0, FOV_Angle) = Camera.Angle
                    FOVI.Property(FOVI_Name, 0, FOV_Reference) = Camera.Reference
                    FOVI.Property(FOVI_Name, 0, FOV_EW_Offset) = Camera.EW_Offset
                    FOVI.Property(FOVI_Name, 0, FOV_NS_Offset) = Camera.NS_Offset
                    TSX.Refresh()
                    Marshal.ReleaseComObject(TSX)
                    Marshal.ReleaseComObject(Telescope)
                    Marshal.ReleaseComObject(FOVI)
                    Exit Sub
                ElseIf DR = Windows.Forms.DialogResult.Abort Then
                    '-----------------------------------------------------------------------------------------------------------------
                    ' Reset if guide calibration is aborted to calibrate for imaging
                    '-----------------------------------------------------------------------------------------------------------------
                    Camera.Name = ""
                    FOVI.Property(FOVI_Name, 0, FOV_Angle) = Camera.Angle
                    FOVI.Property(FOVI_Name, 0, FOV_Reference) = Camera.Reference
                    FOVI.Property(FOVI_Name, 0, FOV_EW_Offset) = Camera.EW_Offset
                    FOVI.Property(FOVI_Name, 0, FOV_NS_Offset) = Camera.NS_Offset
                    TSX.Refresh()
                    Marshal.ReleaseComObject(TSX)
                    Marshal.ReleaseComObject(Telescope)
                    Marshal.ReleaseComObject(FOVI)
                    ' This recursive call starts over from object creation; the Exit Sub after it
                    ' keeps this instance from going on with released objects.
                    Call EZ_Guider()
                    Exit Sub
                End If
            ElseIf Camera.Guider_Offset = 0 Then
                '-----------------------------------------------------------------------------------------------------------------
                ' Guide scope is same as main scope
                '-----------------------------------------------------------------------------------------------------------------
                Status = "Setup for " + Catalog_ID(Target_List(Target)) + vbNewLine + vbNewLine
                Status = Status + "- Center and rotate as desired" & vbNewLine
                Status = Status + "- Press continue"
                EZ_Guide_3.GUI_MSG.Text = Status
                EZ_Guide_3.Recal_Button.Visible = True
                ' Get_FITS is offered only in the same-scope case. A Retry result from this dialog
                ' leads to plate solving.
                EZ_Guide_3.Get_FITS.Visible = True
                DR = EZ_Guide_3.ShowDialog()
                If DR = Windows.Forms.DialogResult.Cancel Then
                    FOVI.Property(FOVI_Name, 0, FOV_Angle) = Camera.Angle
                    FOVI.Property(FOVI_Name, 0, FOV_Reference) = Camera.Reference
                    FOVI.Property(FOVI_Name, 0, FOV_EW_Offset) = Camera.EW_Offset
                    FOVI.Property(FOVI_Name, 0, FOV_NS_Offset) = Camera.NS_Offset
                    TSX.Refresh()
                    Marshal.ReleaseComObject(TSX)
                    Marshal.ReleaseComObject(Telescope)
                    Marshal.ReleaseComObject(FOVI)
                    Exit Sub
                ElseIf DR = Windows.Forms.DialogResult.Abort Then
                    Camera.Name = ""
                    FOVI.Property(FOVI_Name, 0, FOV_Angle) = Camera.Angle
                    FOVI.Property(FOVI_Name, 0, FOV_Reference) = Camera.Reference
                    FOVI.Property(FOVI_Name, 0, FOV_EW_Offset) = Camera.EW_Offset
                    FOVI.Property(FOVI_Name, 0, FOV_NS_Offset) = Camera.NS_Offset
                    TSX.Refresh()
                    Marshal.ReleaseComObject(TSX)
                    Marshal.ReleaseComObject(Telescope)
                    Marshal.ReleaseComObject(FOVI)
                    Call EZ_Guider()
                    Exit Sub
                ElseIf DR = Windows.Forms.DialogResult.Retry Then
                    '----------------------------------------------------------------------------------------------------------------
                    ' Plate solve a FITS image to reset the FOVI angle and plate scale
                    '----------------------------------------------------------------------------------------------------------------
                    Try
                        ' If PinPoint.Plate cannot be created, Get_FITS is disabled for later
                        ' dialogs and the routine restores the FOVI settings and exits.
                        PinPoint = CreateObject("PinPoint.Plate")
                    Catch Ex As Exception
                        MsgBox("This feature requires the full version of PinPoint")
                        EZ_Guide_3.Get_FITS.Enabled = False
                        FOVI.Property(FOVI_Name, 0, FOV_Angle) = Camera.Angle
                        FOVI.Property(FOVI_Name, 0, FOV_Reference) = Camera.Reference
                        FOVI.Property(FOVI_Name, 0, FOV_EW_Offset) = Camera.EW_Offset
                        FOVI.Property(FOVI_Name, 0, FOV_NS_Offset) = Camera.NS_Offset
                        TSX.Refresh()
                        Marshal.ReleaseComObject(TSX)
                        Marshal.ReleaseComObject(Telescope)
                        Marshal.ReleaseComObject(FOVI)
                        Exit Sub
                    End Try
                    ' Only an OK result from EZ_Guide_4 goes on to solving; Cancel or Abort is
                    ' handled after this block.
                    EZ_Guide_4.TargetName = Catalog_ID(Target_List(Target))
                    DR = EZ_Guide_4.ShowDialog
                    If DR = DialogResult.OK Then
                        Try
                            ' The detach is wrapped in an empty Try so a plate with no image
                            ' attached does not stop the run.
                            PinPoint.DetachFITS()
                        Catch Ex As Exception
                        End Try
                        Try
                            ' The plate is seeded with the image's own target coordinates and with
                            ' Plate_Scale on both axes. If anything in this block fails, the FOVI
                            ' settings are restored, everything is released and the routine exits.
                            PinPoint.AttachFITS(Plate_Image)

                            PinPoint.RightAscension = PinPoint.TargetRightAscension
                            PinPoint.Declination = PinPoint.TargetDeclination
                            PinPoint.ArcsecPerPixelHoriz = Plate_Scale
                            PinPoint.ArcsecPerPixelVert = Plate_Scale
                            PinPoint.CatalogExpansion = Plate_Expansion
                            PinPoint.CatalogPath = Plate_Catalog
                            PinPoint.Catalog = 3
                        Catch Ex As Exception
                            PlateSolve.Dispose()
                            MsgBox(Ex.ToString)
                            FOVI.Property(FOVI_Name, 0, FOV_Angle) = Camera.Angle
                            FOVI.Property(FOVI_Name, 0, FOV_Reference) = Camera.Reference
                            FOVI.Property(FOVI_Name, 0, FOV_EW_Offset) = Camera.EW_Offset
                            FOVI.Property(FOVI_Name, 0, FOV_NS_Offset) = Camera.NS_Offset
                            TSX.Refresh()
                            Marshal.ReleaseComObject(TSX)
                            Marshal.ReleaseComObject(Telescope)
                            Marshal.ReleaseComObject(FOVI)
                            Marshal.ReleaseComObject(PinPoint)
                            Exit Sub
                        End Try
                        ' The PlateSolve form is shown during Solve and disposed on both the
                        ' failure and success paths.
                        PlateSolve.Show()
                        PlateSolve.Refresh()
                        Try
                            PinPoint.Solve()
                        Catch Ex As Exception
                            PlateSolve.Dispose()
                            MsgBox("Plate solving failed")
                            PinPoint.DetachFITS()
                            FOVI.Property(FOVI_Name, 0, FOV_Angle) = Camera.Angle
                            FOVI.Property(FOVI_Name, 0, FOV_Reference) = Camera.Reference
                            FOVI.Property(FOVI_Name, 0, FOV_EW_Offset) = Camera.EW_Offset
                            FOVI.Property(FOVI_Name, 0, FOV_NS_Offset) = Camera.NS_Offset
                            TSX.Refresh()
                            Marshal.ReleaseComObject(TSX)
                            Marshal.ReleaseComObject(Telescope)
                            Marshal.ReleaseComObject(FOVI)
                            Marshal.ReleaseComObject(PinPoint)
                            Exit Sub
                        End Try
                        ' The chart is recentred on the solved image centre, so the offsets read
                        ' later are measured from it.
                        TSX.RightAscension = PinPoint.RightAscension
                        TSX.Declination = PinPoint.Declination
                        TSX.FieldOfView = 2.5 * Camera.Scale
                        TSX.DocumentProperty(Chart_Display_Mode) = Chart_Pole_Up
                        TSX.Rotation = 0
                        ' The sign of the solved vertical scale selects the formula, and both
                        ' results are passed through Range. For example, a RollAngle of 30 with a
                        ' positive scale gives 150 before Range, and with a negative scale gives
                        ' -30.
                        If PinPoint.ArcsecPerPixelVert < 0 Then
                            FOVI.Property(Camera.Name, 0, FOV_Angle) = Range(-PinPoint.RollAngle)
                        Else
                            FOVI.Property(Camera.Name, 0, FOV_Angle) = Range(180 - PinPoint.RollAngle)
                        End If
                        TSX.Refresh()
                        ' The absolute solved scale replaces Plate_Scale and is saved, so the next
                        ' solve starts from it.
                        Plate_Scale = Abs(PinPoint.ArcSecPerPixelVert)
                        Call Save_Parameters_File(Settings_File)
                        PlateSolve.Dispose()
                        PinPoint.DetachFITS()
                        Marshal.ReleaseComObject(PinPoint)
                    End If
                    ' Cancel or Abort from EZ_Guide_4 restores the settings and exits. Other
                    ' non-OK results fall through to the offset computation with the chart
                    ' unchanged.
                    If DR = Windows.Forms.DialogResult.Cancel Or DR = Windows.Forms.DialogResult.Abort Then
                        FOVI.Property(FOVI_Name, 0, FOV_Angle) = Camera.Angle
                        FOVI.Property(FOVI_Name, 0, FOV_Reference) = Camera.Reference
                        FOVI.Property(FOVI_Name, 0, FOV_EW_Offset) = Camera.EW_Offset
                        FOVI.Property(FOVI_Name, 0, FOV_NS_Offset) = Camera.NS_Offset
                        TSX.Refresh()
                        Marshal.ReleaseComObject(TSX)
                        Marshal.ReleaseComObject(Telescope)
                        Marshal.ReleaseComObject(FOVI)
                        Marshal.ReleaseComObject(PinPoint)
                        Exit Sub
                    End If
                End If
            End If
            '----------------------------------------------------------------------------------------------------------------
            ' Compute shifted target coordinates
            '----------------------------------------------------------------------------------------------------------------
            ' Coordinates of center of imaging chip
            '-----------------------------------------------------------------------------------------------------------------
            RA = TSX.RightAscension - FOVI.Property(FOVI_Name, 0, FOV_EW_Offset) / (900 * Cos(Target_DC * 3.141592653589793 / 180))
            DEC = TSX.Declination - FOVI.Property(FOVI_Name, 0, FOV_NS_Offset) / 60
            ' Get calibrated angle
            Angle = FOVI.Property(Camera.Name, 0, FOV_Angle)
            FOVI.Property(FOVI_Name, 0, FOV_EW_Offset) = 0
            FOVI.Property(FOVI_Name, 0, FOV_NS_Offset) = 0

            '-----------------------------------------------------------------------------------------------------------------
            ' Skip if GUI offset are zeroed and guider camera is not rotated relative to imaging camera
            ' Otherwise compute adjusted guide scope coordinates to be set to imaging camera coordinates
            '-----------------------------------------------------------------------------------------------------------------
            If Not RA = Target_RA Or Not DEC = Target_DC Or Not Angle = 0 Then

                '-------------------------------------------------------------------------
                ' Compute guide camera center
                '-------------------------------------------------------------------------
                If Camera.Guider_Offset > 0 Then

                    ' Click on current center in case the guide star has moved while cycling

                    FOVI_Pos = TSX.ClickFind(TSX.WidthInPixels / 2, TSX.HeightInPixels / 2)
                    G_Star_Name = FOVI_Pos.Property(0)
                    G_Star_Mag = FOVI_Pos.property(65)
                    G_Star_Class = FOVI_Pos.property(14)
                    Guidestar_Export = True
                    ' An empty name or "Cursor position" means no catalog object was found, so
                    ' placeholders are used and the star is not exported.
                    If G_Star_Name = "" Or G_Star_Name = "Cursor position" Then
                        G_Star_Name = "?"
                        G_Star_Mag = 99
                        G_Star_Class = "?"
                        Guidestar_Export = False
                    End If

                    Dim Dec_radian As Object
                    Dim Stardec_radian As Object
                    Dim deltaRA_radian As Object
                    Dim arc As Object
                    Dim Sarc As Object

                    ' The spherical law of cosines gives arc, the angular distance from the target
                    ' to the imaging centre. Its cosine is clamped to [-1, 1] so rounding cannot
                    ' make Acos fail. Sarc is the bearing from the sine rule, set to zero when the
                    ' points coincide. For example, same RA with DEC 0.25° below the target gives
                    ' arc = 15 arcminutes and Angle = 180.
                    Dec_radian = Target_DC * PI / 180
                    Stardec_radian = DEC * PI / 180
                    deltaRA_radian = (RA - Target_RA) * 15 * PI / 180
                    arc = Acos(Max(-1.0, Min(1.0, CDbl(Math.Sin(Dec_radian) * Math.Sin(Stardec_radian) + Math.Cos(Dec_radian) * Math.Cos(Stardec_radian) * Math.Cos(deltaRA_radian)))))
                    Sarc = If(Math.Sin(arc) = 0, 0.0, Asin(Max(-1.0, Min(1.0, CDbl(Math.Cos(Stardec_radian) * Math.Sin(deltaRA_radian) / Math.Sin(arc))))))
                    Angle = Sarc * 180 / PI
                    ' Asin only returns -90..90, so the bearing is reflected when the target lies
                    ' north of the imaging centre.
                    If Dec_radian > Stardec_radian Then Angle = 180 - Angle
                    Angle = Range(Angle)
                    arc = 60 * arc * 180 / PI
                    ' Adjust guide center with respect to guide camera offsets

                    Target_DC = Target_DC - (Camera.Guider_Offset - arc) / 60 * Cos(Angle * PI / 180)

                    ' Truncate dec coordinate to +/- 90

                    If Target_DC > 90 Then Target_DC = 90
                    If Target_DC < -90 Then Target_DC = -90
                    If Not Abs(Target_DC) = 90 Then
                        Target_RA = Target_RA - (Camera.Guider_Offset - arc) / 900 * Sin(Angle * PI / 180) / Cos(Target_DC * PI / 180)
                    End If
                    ' The RA is wrapped back into 0–24h with a single add or subtract.
                    If Target_RA < 0 Then Target_RA = Target_RA + 24.0
                    If Target_RA >= 24.0 Then Target_RA = Target_RA - 24.0
                    ' The distance and bearing are recomputed from the shifted target to the
                    ' imaging centre. The final angle, less Guider_Angle and passed through Range,
                    ' becomes the FOVI angle.
                    Dec_radian = Target_DC * PI / 180
                    Stardec_radian = DEC * PI / 180
                    deltaRA_radian = (RA - Target_RA) * 15 * PI / 180
                    arc = Acos(Math.Sin(Dec_radian) * Math.Sin(Stardec_radian) + Math.Cos(Dec_radian) * Math.Cos(Stardec_radian) * Math.Cos(deltaRA_radian))
                    Sarc = Asin(Math.Cos(Stardec_radian) * Math.Sin(deltaRA_radian) / Math.Sin(arc))
                    Angle = Sarc * 180 / PI
                    If Dec_radian > Stardec_radian Then Angle = 180 - Angle
                    Angle = Range(Angle - Camera.Guider_Angle)
                Else
                    ' With no guider offset, the new target is simply the imaging-chip centre.
                    Target_RA = RA
                    Target_DC = DEC
                End If
                ' The FOVI angle is applied and the chart recentred on the adjusted target, so the
                ' user sees the result before confirming.
                FOVI.Property(Camera.Name, 0, FOV_Angle) = Angle
                TSX.RightAscension = Target_RA
                TSX.Declination = Target_DC
                TSX.FieldOfView = 2.5 * Camera.Scale
                TSX.DocumentProperty(Chart_Display_Mode) = Chart_Pole_Up
                TSX.Rotation = 0

                '-------------------------------------------------------------------------------------------------------------
                ' Center imaging camera on new target
                '-------------------------------------------------------------------------------------------------------------

                TSX.Refresh()
                ' The adjusted coordinates and angle replace the catalog values. If the target is
                ' checked, the plan is marked unsaved.
                Catalog_RA(Target_List(Target)) = Target_RA
                Catalog_DC(Target_List(Target)) = Target_DC
                Catalog_Angle(Target_List(Target)) = Angle

                If Catalog_Checked(Target_List(Target)) = CheckState.Checked Then
                    Plan_Saved = False
                End If
            End If

            ' In the same-scope case the user picks the guide star in a dialog whose Recal_Button
            ' reads "Unguided"; the label is restored right after. Abort clears the star, and OK
            ' reads the object at the chart centre. Any other result keeps the guide star values
            ' taken from the catalog earlier.
            If Camera.Guider_Offset = 0 Then
                '-------------------------------------------------------------------------
                ' Need to prepare guidestar since telescope not rotated, cycle GUI
                '-------------------------------------------------------------------------
                Guidestar_Export = False
                Status = "Guidestar selection for " + Catalog_ID(Target_List(Target)) + vbNewLine + vbNewLine
                Status = Status + "- Choose and right click on" & vbNewLine
                Status = Status + "  a guidestar" & vbNewLine
                Status = Status + "- Left click on CENTER in" & vbNewLine
                Status = Status + "  the popup that appears" & vbNewLine
                Status = Status + "- Press continue" + vbNewLine + vbNewLine
                EZ_Guide_3.GUI_MSG.Text = Status
                EZ_Guide_3.Recal_Button.Text = "Unguided"
                EZ_Guide_3.Recal_Button.Visible = True
                EZ_Guide_3.Get_FITS.Visible = False
                DR = EZ_Guide_3.ShowDialog
                EZ_Guide_3.Recal_Button.Text = "Re-Calibrate"
                If DR = Windows.Forms.DialogResult.Abort Then
                    G_Star_Name = "?"
                    G_Star_Mag = 99
                    G_Star_Class = "?"
                    Guidestar_Export = False
                End If
                If DR = Windows.Forms.DialogResult.OK Then

                    FOVI_Pos = TSX.ClickFind(TSX.WidthInPixels / 2, TSX.HeightInPixels / 2)
                    G_Star_Name = FOVI_Pos.Property(0)
                    G_Star_Mag = FOVI_Pos.property(65)
                    G_Star_Class = FOVI_Pos.property(14)
                    Guidestar_Export = True
                    If G_Star_Name = "" Or G_Star_Name = "Cursor position" Then
                        G_Star_Name = "?"
                        G_Star_Mag = 99
                        G_Star_Class = "?"
                        Guidestar_Export = False
                    End If
                    ' The chart is recentred on the target and the angle re-applied, because
                    ' picking the star moved the chart centre.
                    TSX.RightAscension = Target_RA
                    TSX.Declination = Target_DC
                    TSX.FieldOfView = 2.5 * Camera.Scale
                    TSX.DocumentProperty(Chart_Display_Mode) = Chart_Pole_Up
                    TSX.Rotation = 0
                    FOVI.Property(Camera.Name, 0, FOV_Angle) = Angle
                    TSX.Refresh()
                End If
            End If
            '     gui controls

            EZ_Guide_2.GuideInfoBox.Enabled = Guidestar_Export = True
            If G_Star_Name = "" Or G_Star_Name = "?" Then
                Catalog_GuideStar_Name(Target_List(Target)) = "?"
                ' With no star, the stored magnitude is the faint limit from Ref_2_Mag rather than
                ' 99.
                Catalog_Guidestar_Mag(Target_List(Target)) = Guider_Menu.Ref_2_Mag.Value
                Catalog_Guidestar_Class(Target_List(Target)) = "?"
                EZ_Guide_2.GuideStar_ID.Text = "?"
                EZ_Guide_2.GuideStar_Mag.Text = "?"
                EZ_Guide_2.Guidestar_Class.Text = "?"
            Else
                Catalog_GuideStar_Name(Target_List(Target)) = G_Star_Name
                Catalog_Guidestar_Mag(Target_List(Target)) = G_Star_Mag
                If G_Star_Class = "" Then G_Star_Class = "?"
                Catalog_Guidestar_Class(Target_List(Target)) = G_Star_Class
                ' post the guide star in the guide info boxes
                EZ_Guide_2.GuideStar_ID.Text = G_Star_Name
                EZ_Guide_2.GuideStar_Mag.Text = FormatNumber(G_Star_Mag, 1)
                EZ_Guide_2.Guidestar_Class.Text = G_Star_Class
                'compare to visibility magnitude range and flag if outside this range
                If G_Star_Mag < Guider_Menu.Ref_1_Mag.Value Then
                    EZ_Guide_2.GuideStar_Mag.Text = "Too Bright"
                ElseIf G_Star_Mag > Guider_Menu.Ref_2_Mag.Value Then
                    EZ_Guide_2.GuideStar_Mag.Text = "Too Faint"
                Else
                    Guider_Menu.Preview_Mag.Value = G_Star_Mag
                End If
            End If
            EZ_Guide_2.FOVI_Name.Text = Camera.Name
            EZ_Guide_2.Target_ID.Text = Catalog_ID(Target_List(Target)) + "?"

            ' Only OK slews the telescope; any other answer goes straight to the final restore.
            If EZ_Guide_2.ShowDialog() = DialogResult.OK Then
                ' Verify telescope is connected, if not connect, otherwise noop
                Telescope.Connect()
                Do While Telescope.IsConnected = 0

                    Status = "Telescope is disconnected" & vbNewLine & vbNewLine
                    Status = Status + "- Connect to telescope" & vbNewLine
                    Status = Status + "- Press continue"
                    EZ_Guide_3.GUI_MSG.Text = Status
                    EZ_Guide_3.Recal_Button.Visible = False
                    EZ_Guide_3.Get_FITS.Visible = False

                    If EZ_Guide_3.ShowDialog() = DialogResult.Cancel Then
                        FOVI.Property(FOVI_Name, 0, FOV_Angle) = Camera.Angle
                        FOVI.Property(FOVI_Name, 0, FOV_Reference) = Camera.Reference
                        FOVI.Property(FOVI_Name, 0, FOV_EW_Offset) = Camera.EW_Offset
                        FOVI.Property(FOVI_Name, 0, FOV_NS_Offset) = Camera.NS_Offset
                        TSX.refresh()
                        Marshal.ReleaseComObject(TSX)
                        Marshal.ReleaseComObject(Telescope)
                        Marshal.ReleaseComObject(FOVI)
                        Exit Sub
                    End If

                Loop

                ' The target coordinates go through Precess for Session_Date and then Nutate for
                ' JD, and elements 0 and 1 of the result are sent to the mount with the catalog
                ' ID.
                coords = Precess(Session_Date, Target_RA, Target_DC)    ' get coordinates
                coords = Nutate(JD, coords(0), coords(1))
                Call Telescope.SlewToRaDec(coords(0), coords(1), Catalog_ID(Target_List(Target)))
            End If

            ' Only the reference and offsets are restored here. The FOVI angle keeps its computed
            ' value, so the chart shows the planned orientation.
            FOVI.Property(FOVI_Name, 0, FOV_Reference) = Camera.Reference
            FOVI.Property(FOVI_Name, 0, FOV_EW_Offset) = Camera.EW_Offset
            FOVI.Property(FOVI_Name, 0, FOV_NS_Offset) = Camera.NS_Offset

            TSX.refresh()
            Marshal.ReleaseComObject(TSX)
            Marshal.ReleaseComObject(Telescope)
            Marshal.ReleaseComObject(FOVI)
            ' The form is refreshed last so it shows the catalog values updated above.
            Refresh_GUI()
        End If
    End Sub

End Class
End Namespace
