' Calibrates the main camera's field of view and, for guided modes, the guider's position relative
' to it, by having the user click corners or centres of field indicators in the TheSky6 star
' chart. The chart is first centred at RA 12h, Dec 0° with no rotation, and each read-back of the
' chart centre is measured from that point. GetFOVI creates the TheSky6 chart, FOV-list and
' telescope objects, finds the single enabled FOVI, then turns the readings into FOV,
' GuiOffsetX/Y, GuiRadius and GuiAngle. Every early exit after the objects exist calls
' ReleaseSky6, except the zero-size camera case.
Option Strict Off
Option Explicit On
Imports System.Math
Imports System.IO.Ports

Namespace CCDNavigator
Partial Public Class Camera
    Inherits System.Windows.Forms.Form

#Region "Common routines for all Camera functions"
    ''' <summary>
    ''' Runs the whole calibration dialog sequence; results go into the form's FOV and Gui* fields,
    ''' and GuiFOVI shows the FOVI name in use or is blanked on failure.
    ''' </summary>
    Private Sub GetFOVI()
        'Sets the Ascom Camera object FOV using method in TheSky6

        Dim ciTargetEquatorialJ2000 As Object
        Dim ciRetraceScreen As Object
        Dim ciDocRetrace As Object
        Dim RAC As Double
        Dim DEC As Double
        Dim i As Integer
        Dim Fovname As String = ""
        Dim g1, d1, g2, d2 As Double
        Dim tmp As String
        Dim ciAccessPropertyGet As Object, ciAccessPropertySet As Object
        Dim ciAccessWidth As Object, ciAccessHeight As Object, ciAccessRotation As Object, ciAccessScale As Object
        Dim ciOff As Object, ciOn As Object
        Dim ciRefTelescope As Object, ciRefStar As Object, ciRefChart As Object, ciRefSky As Object

        ' Named codes handed to the late-bound TheSky6 calls; they are Object variables, so
        ' comparisons and property writes go through late binding.
        ciAccessPropertyGet = 0
        ciAccessPropertySet = 1
        ciAccessWidth = 2
        ciAccessHeight = 3
        ciAccessRotation = 4
        ciAccessScale = 5
        ciOff = 0
        ciOn = 1
        ciRefTelescope = 0
        ciRefStar = 1
        ciRefChart = 2
        ciRefSky = 3
        ciDocRetrace = 10
        ciTargetEquatorialJ2000 = 0
        ciRetraceScreen = 1


        Try
            ' If TheSky6 cannot be started, the form falls back to Unguided and asks for the field
            ' size by hand through GetFoviSize. The popup appears only when the mode is not
            ' already Unguided.
            SkyChart = CreateObject("TheSky6.StarChart")
        Catch Ex As Exception
            If GuiGuiding.Text <> "Unguided" Then
                GuiGuiding.Text = "Unguided"
                ' The popup position is worked out so that it sits centred over this form; the
                ' same expression is used for every popup below.
                PopUp.Launch("Sky6 is unavailable - Switching to Unguided method", Me.Location.X + Me.Size.Width / 2 - PopUp.Size.Width / 2, Me.Location.Y + Me.Size.Height / 2 - PopUp.Size.Height / 2)
            End If
            GetFoviSize.ShowDialog()
            GuiFOVI.Text = " "
            Exit Sub
        End Try

        Try
            SkyFOVI = CreateObject("TheSky6.MyFOVs")
        Catch Ex As Exception
            PopUp.Launch("Cannot create TheSky6 FOVI object", Me.Location.X + Me.Size.Width / 2 - PopUp.Size.Width / 2, Me.Location.Y + Me.Size.Height / 2 - PopUp.Size.Height / 2)
            ReleaseSky6()
            Exit Sub
        End Try
        Try
            SkyScope = CreateObject("TheSky6.RASCOMTele")
        Catch Ex As Exception
            PopUp.Launch("Cannot create TheSky6 Telescope object", Me.Location.X + Me.Size.Width / 2 - PopUp.Size.Width / 2, Me.Location.Y + Me.Size.Height / 2 - PopUp.Size.Height / 2)
            ReleaseSky6()
            Exit Sub
        End Try

        ' The chart's centre is moved by code during calibration, so the telescope link must be
        ' off; if Disconnect does not take, the user is asked to do it and the routine stops.
        SkyScope.Disconnect()
        If SkyScope.IsConnected Then
            PopUp.Launch("Disconnect the telescope in TheSky6", Me.Location.X + Me.Size.Width / 2 - PopUp.Size.Width / 2, Me.Location.Y + Me.Size.Height / 2 - PopUp.Size.Height / 2)
            ReleaseSky6()
            Exit Sub
        End If

        'First set up the camera FOV

        'start off by checking if the ASCOM FOVI object has already been set
        GuiFOVI.Text = "" : Refresh()
        Do While Fovname = ""
            tmp = ""
            tmp = tmp & "In TheSky6:" & vbCrLf & vbCrLf
            tmp = tmp & "- Turn on the " & GuiGuiding.Text & " FOVI for " & CamName & vbCrLf
            tmp = tmp & "- Then click OK"
            If CameraCalib.Launch("EZ-Guide Calibration", tmp, Me.Location.X + Me.Width / 2, Me.Location.Y + Me.Height / 2) = Windows.Forms.DialogResult.Cancel Then
                ReleaseSky6()
                GuiFOVI.Text = ""
                Exit Sub
            End If
            For i = 0 To (SkyFOVI.Count - 1)
                Try
                    ' Reading the property can throw for a damaged FOVI entry; that stops the
                    ' routine rather than skipping the entry.
                    If SkyFOVI.Property(SkyFOVI.Name(i), 0, ciAccessPropertyGet) = ciOn Then
                        If Fovname = "" Then
                            Fovname = SkyFOVI.Name(i)
                        Else
                            Fovname = " "
                        End If

                    End If
                Catch ex As Exception
                    PopUp.Launch("Please remove TheSky6 FOVI " + SkyFOVI.Name(i) + " - it is corrupted", Me.Location.X + Me.Size.Width / 2 - PopUp.Size.Width / 2, Me.Location.Y + Me.Size.Height / 2 - PopUp.Size.Height / 2)
                    ReleaseSky6()
                    Exit Sub
                End Try
            Next
            Fovname = IIf(Fovname = " ", "", Fovname)
        Loop
        If Fovname <> "" Then
            GuiFOVI.Text = Fovname : Refresh()
            ' Writes the chosen FOVI's properties with the access codes above; the same block is
            ' repeated before each click step.
            SkyFOVI.Property(Fovname, 0, ciAccessPropertySet) = 0.0#
            SkyFOVI.Property(Fovname, 0, ciAccessWidth) = ciRefTelescope
            SkyFOVI.Property(Fovname, 0, ciAccessHeight) = 0
            SkyFOVI.Property(Fovname, 0, ciAccessRotation) = 0
            'palot on and slew the camera to an empty part of the sky
            SkyChart.RightAscension = 12.0#
            SkyChart.Declination = 0.0#
            SkyChart.DocumentProperty(ciDocRetrace) = ciRetraceScreen '1 is Retrace the screen
            SkyChart.Rotation() = 0
            SkyChart.Refresh()

            tmp = ""
            tmp = tmp & "Calibrating " & CamName & vbCrLf & vbCrLf
            tmp = tmp & "In TheSky6:" & vbCrLf & vbCrLf
            tmp = tmp & "- Zoom in/out to accurately see the main camera" & vbCrLf
            tmp = tmp & "- Right click on a corner of the main camera" & vbCrLf
            tmp = tmp & "- Left click on the word ""CENTER"" in the popup dialog" & vbCrLf
            tmp = tmp & "- Click OK (below)"
            If CameraCalib.Launch("EZ-Guide Camera FOV Calibration", tmp, Me.Location.X + (Me.Width / 2), Me.Location.Y + (Me.Height / 2)) = Windows.Forms.DialogResult.Cancel Then
                SkyChart.Refresh()
                ReleaseSky6()
                GuiFOVI.Text = ""
                Exit Sub
            End If
            ' After the user recentres on a corner, the chart centre is half the field away from
            ' the reference. RA is in hours, so 900 arc minutes per hour: RA 12.01h gives 2 × 0.01
            ' × 900 = 18' wide; Dec 0.15° gives 2 × 0.15 × 60 = 18' high.
            FOV.X = Math.Abs(2 * (SkyChart.RightAscension() - 12.0#) * 15 * 60)
            FOV.Y = Math.Abs(2 * (SkyChart.Declination() - 0.0#) * 60)
            ' A zero on either axis means the chart was not recentred, so no size was measured.
            If FOV.X = 0.0# Or FOV.Y = 0.0# Then
                PopUp.Launch("Camera size is ZERO - try again", Me.Location.X + Me.Size.Width / 2 - PopUp.Size.Width / 2, Me.Location.Y + Me.Size.Height / 2 - PopUp.Size.Height / 2)
                Exit Sub
            Else
                PopUp.Launch("Camera FOV is " & FormatNumber(FOV.X, 1) & "' x " & FormatNumber(FOV.Y, 1) & "'", Me.Location.X + Me.Size.Width / 2 - PopUp.Size.Width / 2, Me.Location.Y + Me.Size.Height / 2 - PopUp.Size.Height / 2)
                If GuiGuiding.Text <> "Unguided" Then
                    'Add the Guidebox FOVI
                    SkyFOVI.Property(Fovname, 0, ciAccessPropertySet) = 0.0#
                    SkyFOVI.Property(Fovname, 0, ciAccessWidth) = ciRefTelescope
                    SkyFOVI.Property(Fovname, 0, ciAccessHeight) = 0
                    SkyFOVI.Property(Fovname, 0, ciAccessRotation) = 0
                    'Now move it to an empty part of the sky
                    SkyChart.RightAscension = 12.0#
                    SkyChart.Declination = 0.0#
                    SkyChart.DocumentProperty(ciDocRetrace) = ciRetraceScreen '1 is Retrace the screen
                    SkyChart.Rotation() = 0
                    SkyChart.Refresh()

                    tmp = ""
                    ' The guidescope needs a corner click, while off-axis and self guiding need a
                    ' click on the guidebox centre; any other mode text leaves the message empty.
                    If GuiGuiding.Text = "Guidescope" Then
                        tmp = tmp & "Calibrating " & CamName & vbCrLf & vbCrLf
                        tmp = tmp & "In TheSky6:" & vbCrLf & vbCrLf
                        tmp = tmp & "- Zoom in/out to accurately see the guidescope" & vbCrLf
                        tmp = tmp & "- Right click on a corner of the guidescope" & vbCrLf
                        tmp = tmp & "- Left click on the word ""CENTER"" in the popup dialog" & vbCrLf
                        tmp = tmp & "- Click OK (below)"
                    End If
                    If GuiGuiding.Text = "Off Axis Guided" Or GuiGuiding.Text = "Self Guided" Then
                        tmp = tmp & "Calibrating " & CamName & vbCrLf & vbCrLf
                        tmp = tmp & "In TheSky6:" & vbCrLf & vbCrLf
                        tmp = tmp & "- Zoom in/out to accurately see the guidebox" & vbCrLf
                        tmp = tmp & "- Right click in the center of the guidebox" & vbCrLf
                        tmp = tmp & "- Left click on the word ""CENTER"" in the popup dialog" & vbCrLf
                        tmp = tmp & "- Click OK (below)"
                    End If
                    If CameraCalib.Launch("EZ-Guide Autoguider Calibration", tmp, Me.Location.X + Me.Width / 2, Me.Location.Y + Me.Height / 2) = Windows.Forms.DialogResult.Cancel Then
                        SkyChart.Refresh()
                        ReleaseSky6()
                        GuiFOVI.Text = ""
                        Exit Sub
                    End If
                    ' First guider reading: a corner for a guidescope, the guidebox centre
                    ' otherwise.
                    g1 = SkyChart.RightAscension()
                    d1 = SkyChart.Declination()
                    If GuiGuiding.Text = "Guidescope" Then
                        'Set up to get another point so that the slope etc. of the FOVI with RA and Dec can be obtained
                        'Add the Guidebox FOVI
                        SkyFOVI.Property(Fovname, 0, ciAccessPropertySet) = 0.0#
                        SkyFOVI.Property(Fovname, 0, ciAccessWidth) = ciRefTelescope
                        SkyFOVI.Property(Fovname, 0, ciAccessHeight) = 0
                        SkyFOVI.Property(Fovname, 0, ciAccessRotation) = 0
                        'Now move it to an empty part of the sky
                        SkyChart.RightAscension = 12.0#
                        SkyChart.Declination = 0.0#
                        SkyChart.DocumentProperty(ciDocRetrace) = ciRetraceScreen '1 is Retrace the screen
                        SkyChart.Rotation() = 0
                        SkyChart.Refresh()

                        tmp = ""
                        tmp = tmp & "Calibrating " & CamName & vbCrLf & vbCrLf
                        tmp = tmp & "In TheSky6:" & vbCrLf & vbCrLf
                        tmp = tmp & "- Zoom in/out to accurately see the guidescope" & vbCrLf
                        tmp = tmp & "- Right click on the corner diagonally opposite" & vbCrLf
                        tmp = tmp & "- Left click on the word ""CENTER"" in the popup dialog" & vbCrLf
                        tmp = tmp & "- Click OK (below)"
                        If CameraCalib.Launch("EZ-Guide Autoguider Calibration", tmp, Me.Location.X + Me.Width / 2, Me.Location.Y + Me.Height / 2) = Windows.Forms.DialogResult.Cancel Then
                            SkyChart.Refresh()
                            ReleaseSky6()
                            GuiFOVI.Text = ""
                            Exit Sub
                        End If
                        g2 = SkyChart.RightAscension()
                        d2 = SkyChart.Declination()

                        'Now calculate the average values, offset from the scope axis in arc min
                        RAC = (g1 + g2) / 2
                        DEC = (d1 + d2) / 2

                        ' The RA offset is converted to arc minutes and scaled by cos(Dec), with
                        ' the sign flipped. Example: RAC 12.02h, DEC 0.5° gives −900 × 0.02 ×
                        ' 0.99996 ≈ −18.0'; GuiOffsetY is then 30'.
                        GuiOffsetX = -900 * (RAC - 12) * Cos(DEC * Math.PI / 180)
                        GuiOffsetY = 60 * (DEC - 0)

                        ' The PosDX result is scaled by 60, so it is taken as degrees and stored
                        ' in arc minutes. Here the radius is the distance from the guidescope
                        ' centre to its first corner.
                        GuiRadius = 60 * Utils.PosDX(RAC, DEC, g1, d1)
                        GuiAngle = Utils.PosPA(RAC, DEC, g1, d1)
                        ' Folds the position angle into 0 to 90 degrees. For example, 200 becomes
                        ' 20, 120 becomes 60, and 300 becomes 120 and then 60.
                        GuiAngle = IIf(GuiAngle >= 180, GuiAngle - 180, GuiAngle)
                        GuiAngle = IIf(GuiAngle >= 90, 180 - GuiAngle, GuiAngle)

                    Else
                        ' With off-axis or self guiding, the radius and angle run from the main
                        ' camera's centre (the chart reference) to the clicked guidebox centre, so
                        ' no offset applies.
                        GuiRadius = 60 * Utils.PosDX(12, 0, g1, d1)
                        GuiAngle = Utils.PosPA(12, 0, g1, d1)
                        GuiOffsetX = 0
                        GuiOffsetY = 0
                    End If
                End If
            End If
        Else
            ReleaseSky6()
            Exit Sub
        End If
        ' Guided modes need a nonzero radius. The message says "size" for a guidescope and
        ' "radius" otherwise, matching what was clicked.
        If GuiRadius = 0 And GuiGuiding.Text <> "Unguided" Then
            If GuiGuiding.Text = "Guidescope" Then
                PopUp.Launch(GuiGuiding.Text & " size is ZERO - try again", Me.Location.X + Me.Size.Width / 2 - PopUp.Size.Width / 2, Me.Location.Y + Me.Size.Height / 2 - PopUp.Size.Height / 2)
            Else
                PopUp.Launch(GuiGuiding.Text & " radius is ZERO - try again", Me.Location.X + Me.Size.Width / 2 - PopUp.Size.Width / 2, Me.Location.Y + Me.Size.Height / 2 - PopUp.Size.Height / 2)
            End If
            ReleaseSky6()
            GuiFOVI.Text = ""
            Exit Sub
        End If
        PopUp.Launch("Calibration Complete", Me.Location.X + Me.Size.Width / 2 - PopUp.Size.Width / 2, Me.Location.Y + Me.Size.Height / 2 - PopUp.Size.Height / 2)
    End Sub
#End Region

End Class
End Namespace
