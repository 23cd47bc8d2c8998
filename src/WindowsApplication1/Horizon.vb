' Edits a 360-point horizon obstruction profile, one elevation in degrees (0 to 90) for each whole
' degree of azimuth, shown as an area chart. The chart values are the working copy: they are
' loaded from Form1.Site_Horizon on load, changed by the spin controls, a file import or a
' connected telescope, and copied back only by the OK button. Start_Scope_Click runs a polling
' loop that pumps messages with DoEvents, so the Stop button ends it by clearing BusyFlag, and
' FormClosing refuses to close while BusyFlag is set.
Namespace WindowsApplication1
Public Class Horizon
    ''' <summary>
    ''' Late-bound COM telescope object, created in Start_Scope_Click and disconnected and set to
    ''' Nothing when tracking ends.
    ''' </summary>
    Dim Scope
    ''' <summary>
    ''' True while the tracking loop runs; cleared by the Stop button or by a failed COM call, and
    ''' checked by the loop after each DoEvents.
    ''' </summary>
    Dim BusyFlag
    Private Sub Horizon_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim iaz

        FxChart.Titles(0).Text = "Horizon Obstructions"
        FxChart.Gallery = SoftwareFX.ChartFX.Lite.Gallery.Area
        FxChart.NSeries = 1
        FxChart.NValues = 360

        FxChart.AxisX.Min = 0
        FxChart.AxisX.Max = 359
        FxChart.AxisX.LabelsFormat.Decimals = 0
        FxChart.AxisX.Grid.Style = Drawing2D.DashStyle.Solid
        FxChart.AxisX.Gridlines = False

        FxChart.AxisY.Title.Text = "Elevation"
        FxChart.AxisY.Min = 0
        FxChart.AxisY.Max = 90
        FxChart.AxisY.LabelsFormat.Decimals = 0
        FxChart.AxisY.Grid.Style = Drawing2D.DashStyle.Dot
        FxChart.AxisY.Gridlines = True

        ' Every chart write in this class is bracketed by OpenData and CloseData, and value index
        ' 0 to 359 is the azimuth in degrees.
        FxChart.OpenData(SoftwareFX.ChartFX.Lite.COD.Values, 1, 360)
        For iaz = 0 To 359
            FxChart.Value(0, iaz) = Form1.Site_Horizon(iaz)
        Next
        FxChart.CloseData(SoftwareFX.ChartFX.Lite.COD.Values)

        Start_Scope.Enabled = True
        Stop_Scope.Enabled = False
        Use_Scope.Text = "Use Telescope"
    End Sub
    ''' <summary>
    ''' Both spin handlers write the shown elevation at the shown azimuth. Stepping azimuth from 10
    ''' to 11 while elevation shows 20 therefore also sets point 11 to 20.
    ''' </summary>
    Private Sub Azimuth_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Azimuth.ValueChanged
        FxChart.OpenData(SoftwareFX.ChartFX.Lite.COD.Values, 1, 360)
        FxChart.Value(0, Azimuth.Value) = Elevation.Value
        FxChart.CloseData(SoftwareFX.ChartFX.Lite.COD.Values)
    End Sub

    Private Sub Elevation_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Elevation.ValueChanged
        FxChart.OpenData(SoftwareFX.ChartFX.Lite.COD.Values, 1, 360)
        FxChart.Value(0, Azimuth.Value) = Elevation.Value
        FxChart.CloseData(SoftwareFX.ChartFX.Lite.COD.Values)
    End Sub

    ''' <summary>
    ''' Resetting the spin controls afterwards fires their handlers, which write 0 at azimuth 0
    ''' again.
    ''' </summary>
    Private Sub Clear_Horizon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clear_Horizon.Click
        Dim iaz

        FxChart.OpenData(SoftwareFX.ChartFX.Lite.COD.Values, 1, 360)
        For iaz = 0 To 359 Step 1
            FxChart.Value(0, iaz) = 0
        Next
        FxChart.CloseData(SoftwareFX.ChartFX.Lite.COD.Values)
        Azimuth.Value = 0
        Elevation.Value = 0
    End Sub

    Private Sub Start_Scope_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Start_Scope.Click
        Dim MountAZ, MountALT, MountElev, MountDELT, Sense As Double
        Dim Status As Integer
        Dim ex As Exception

        ' Releases any object left from an earlier run; on the first run Scope is empty and the
        ' exception is ignored.
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(Scope)
        Catch ex
        End Try

        Try
            Start_Scope.Enabled = False      'lock Start button
            Use_Scope.Text = "Starting TheSky6"
            Refresh()
            Scope = CreateObject("TheSky6.RASCOMTele")
        Catch ex
            MsgBox("Cannot start TheSky6")
            Use_Scope.Text = "Use Telescope"
            Start_Scope.Enabled = True
            Refresh()
            If Scope IsNot Nothing Then System.Runtime.InteropServices.Marshal.ReleaseComObject(Scope)
            Exit Sub
        End Try

        Try
            Use_Scope.Text = "Connecting to telescope"
            Refresh()
            Scope.Connect()
        Catch ex
            MsgBox("Cannot connect to telescope")
            Use_Scope.Text = "Use Telescope"
            Start_Scope.Enabled = True
            Refresh()
            System.Runtime.InteropServices.Marshal.ReleaseComObject(Scope)
            Exit Sub
        End Try

        ' Editing controls stay locked so only the tracking loop changes the chart until it stops.
        Stop_Scope.Enabled = True           'unlock Stop button
        Clear_Horizon.Enabled = False
        Azimuth.Enabled = False
        Elevation.Enabled = False
        Ok_Button.Enabled = False
        Cancel_Button.Enabled = False
        ' The starting position is rounded and clamped to the chart ranges and becomes the first
        ' plotted point and the start of the first interpolated segment.
        Scope.GetAzAlt()
        MountAZ = Math.Round(Scope.dAZ)         'azimuth
        If MountAZ < 0 Then MountAZ = 0
        If MountAZ > 359 Then MountAZ = 359
        MountALT = Math.Round(Scope.dAlt)       'elevation
        If MountALT < 0 Then MountALT = 0
        If MountALT > 90 Then MountALT = 90
        FxChart.OpenData(SoftwareFX.ChartFX.Lite.COD.Values, 1, 360)
        FxChart.Value(0, MountAZ) = MountALT
        FxChart.CloseData(SoftwareFX.ChartFX.Lite.COD.Values)
        Azimuth.Value = MountAZ
        Elevation.Value = MountALT
        Refresh()

        ' Each pass waits while the mount is idle (IsSlewComplete returns 1), waits while it slews
        ' (returns 0), then draws the segment from the old position to the new one. Both waits
        ' poll every 500 ms.
        BusyFlag = True        ' run forever loop
        Do
            Use_Scope.Text = "Ready"
            Refresh()
            Status = 1         ' telescope not moving
            Do While Status = 1
                Try
                    Status = Scope.IsSlewComplete()
                Catch ex
                    BusyFlag = False        'if error shutdown forever loop
                End Try
                ' DoEvents lets a Stop click run inside this loop; the flag is tested right after
                ' so teardown happens here, not in the Stop handler.
                System.Windows.Forms.Application.DoEvents()
                If BusyFlag = False Then
                    Scope.Disconnect()
                    Scope = Nothing
                    Use_Scope.Text = "Use Scope"
                    Start_Scope.Enabled = True      'unlock Start button
                    Stop_Scope.Enabled = False      'lock Stop button
                    Clear_Horizon.Enabled = True
                    Azimuth.Enabled = True
                    Elevation.Enabled = True
                    Ok_Button.Enabled = True
                    Cancel_Button.Enabled = True
                    Refresh()
                    Exit Sub
                End If
                Threading.Thread.Sleep(500)
            Loop

            ' Reached only when IsSlewComplete returns something other than 1, normally 0 once a
            ' slew starts.
            Use_Scope.Text = "Slewing"
            Refresh()
            Do While Status = 0                     'telescope moving
                Try
                    Status = Scope.IsSlewComplete()
                Catch ex
                    BusyFlag = False        'if error shutdown forever loop
                End Try

                System.Windows.Forms.Application.DoEvents()
                If BusyFlag = False Then
                    Scope.Disconnect()
                    Scope = Nothing
                    Use_Scope.Text = "Use Scope"
                    Start_Scope.Enabled = True      'unlock Start button
                    Stop_Scope.Enabled = False      'lock Stop button
                    Clear_Horizon.Enabled = True
                    Azimuth.Enabled = True
                    Elevation.Enabled = True
                    Ok_Button.Enabled = True
                    Cancel_Button.Enabled = True
                    Refresh()
                    Exit Sub
                End If
                Threading.Thread.Sleep(500)
            Loop

            ' A failed position read tears down like a Stop and leaves the outer loop.
            Try
                Scope.GetAzAlt()
                MountDELT = Math.Round(Scope.dAZ)         'azimuth
                MountElev = Math.Round(Scope.dAlt)       'elevation
            Catch ex
                Scope.Disconnect()
                Scope = Nothing
                Use_Scope.Text = "Use Scope"
                Start_Scope.Enabled = True      'unlock Start button
                Stop_Scope.Enabled = False      'lock Stop button
                Clear_Horizon.Enabled = True
                Azimuth.Enabled = True
                Elevation.Enabled = True
                Ok_Button.Enabled = True
                Cancel_Button.Enabled = True
                Refresh()
                BusyFlag = False
                Exit Do
            End Try


            If MountDELT < 0 Then
                MountAZ = 0
            ElseIf MountDELT > 359 Then
                MountDELT = 359
            End If

            If MountElev < 0 Then MountElev = 0
            If MountElev > 90 Then MountElev = 90


            ' Sense is the elevation change per degree of azimuth and Status is reused as the step
            ' direction. Example: from 350 at 10 to 20 at 40, the first wrap case applies: Status
            ' = 1, Sense = 30 / (20 + 360 - 350) = 1. The loop then plots 351 to 359, wraps to 0,
            ' and goes on to 20 with elevations 11 to 40. Without the two wrap cases the segment
            ' would run 330 degrees the other way.
            Sense = (MountElev - MountALT) / (Math.Abs(MountDELT - MountAZ))
            Status = 0
            If MountDELT > MountAZ Then Status = 1
            If MountDELT < MountAZ Then Status = -1
            If MountAZ > 270 And MountDELT < 90 Then
                Status = 1
                Sense = (MountElev - MountALT) / (MountDELT + 360 - MountAZ)
            End If
            If MountAZ < 90 And MountDELT > 270 Then
                Status = -1
                Sense = (MountElev - MountALT) / (MountAZ + 360 - MountDELT)
            End If


            ' Status is 0 when azimuth did not change, so no points are drawn for that slew.
            If Status Then
                Do While MountAZ <> MountDELT
                    MountAZ = MountAZ + Status
                    ' Keeps the stepping azimuth inside 0 to 359 across north in either direction.
                    If MountAZ >= 360 Then MountAZ = 0
                    If MountAZ <= -1 Then MountAZ = 359
                    ' MountALT keeps the fractional sum, and it is rounded only when plotted, so
                    ' small slopes still build up over several steps.
                    MountALT = MountALT + Sense
                    If MountALT < 0 Then MountALT = 0
                    If MountALT > 90 Then MountALT = 90
                    FxChart.OpenData(SoftwareFX.ChartFX.Lite.COD.Values, 1, 360)
                    FxChart.Value(0, MountAZ) = Math.Round(MountALT)
                    FxChart.CloseData(SoftwareFX.ChartFX.Lite.COD.Values)
                Loop
                ' The end of this segment stays in MountAZ and MountALT as the start of the next
                ' one.
                Azimuth.Value = MountAZ
                Elevation.Value = MountALT
                ' Briefly setting TopMost raises the form above other windows so the updated chart
                ' can be seen, then releases it.
                TopMost = True
                Refresh()
                TopMost = False
            End If
        Loop

    End Sub

    ''' <summary>
    ''' Only sets the flag; the running loop notices it after its next DoEvents and does the
    ''' disconnect and control unlocking.
    ''' </summary>
    Private Sub Stop_Scope_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Stop_Scope.Click
        BusyFlag = False
    End Sub

    Private Sub Horizon_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing is blocked while the loop runs, because the loop still uses the form's controls
        ' and Scope.
        If BusyFlag = True Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' Reads at most 1024 bytes and takes the last 360 read as elevations in half degrees. For a
    ''' 367-byte file written by Export, Status is 367 and bytes 7 to 366 are used, which skips the
    ''' header. A byte of 80 becomes 40 degrees. Files shorter than 360 bytes are rejected and leave
    ''' the chart unchanged.
    ''' </summary>
    Private Sub Import_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Import.Click
        Dim Status
        Dim MyChar As Byte() = New Byte(1024) {}
        Dim fpoint As System.IO.FileStream
        Dim FileName As Object = ""
        Dim iaz

        OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            FileName = OpenFileDialog1.FileName()
        End If


        If Not FileName = "" Then
            fpoint = System.IO.File.Open(FileName, IO.FileMode.Open)
            Status = fpoint.Read(MyChar, 0, 1024)
            fpoint.Close()
            If Status < 360 Then
                MsgBox("Not a horizon file")
                Exit Sub
            End If
            FxChart.OpenData(SoftwareFX.ChartFX.Lite.COD.Values, 1, 360)
            For iaz = 0 To 359
                ' Dividing by 2 gives elevations in half-degree steps.
                FxChart.Value(0, iaz) = MyChar(Status - 360 + iaz) / 2
            Next
            FxChart.CloseData(SoftwareFX.ChartFX.Lite.COD.Values)
        End If

    End Sub

    ''' <summary>
    ''' Writes 7 fixed header bytes, then each elevation doubled and rounded into one byte. That is
    ''' 367 bytes in all, which Import reads back by taking the last 360. The largest value, 90
    ''' degrees, becomes 180 and fits in a byte.
    ''' </summary>
    Private Sub Export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Export.Click
        Dim fpoint As System.IO.FileStream
        Dim FileName As Object = ""
        Dim iaz
        Dim MyChar As Byte() = New Byte(1024) {}


        SaveFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)


        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            FileName = SaveFileDialog1.FileName()
        End If

        If Not FileName = "" Then
            MyChar(0) = 1 : MyChar(1) = 0 : MyChar(2) = 0 : MyChar(3) = 0
            MyChar(4) = 0 : MyChar(5) = &H68 : MyChar(6) = 1
            For iaz = 0 To 359
                MyChar(iaz + 7) = Math.Round(2 * FxChart.Value(0, iaz))
            Next
            fpoint = System.IO.File.Open(FileName, IO.FileMode.Create)
            fpoint.Write(MyChar, 0, 367)
            fpoint.Close()
        End If
    End Sub

    ''' <summary>
    ''' Commits the chart to Form1.Site_Horizon; Cancel closes without copying, so edits made in
    ''' this form are dropped.
    ''' </summary>
    Private Sub Ok_Button_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ok_Button.Click
        Dim iaz

        For iaz = 0 To 359
            Form1.Site_Horizon(iaz) = FxChart.Value(0, iaz)
        Next

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
End Namespace
