' Keeps the frame-count panel in step with the camera plan of the current target, the entry
' Cameras(Targets.DSOO(CurrentTarget).CamIndex). LoadFrameCounts fills ten label and box rows and
' the cycle box from that camera. The handlers below write each user edit back into it, reduce the
' edit if the sequence would run past the target's Until, and then call AdjustExposures,
' LoadFrameCounts and DrawGraph in that order. LoadFrameCounts assigns the boxes' Value
' properties, which can raise the same ValueChanged handlers that call it, so the loader and the
' handlers keep calling each other until no value changes. The start-delay checkbox and box move
' the camera's ExposeFrom between the neighbouring targets' times, and CamAdjust swaps in an
' edited camera while keeping its place in the schedule.
Imports System
Imports System.Windows
Imports System.Windows.Forms
Imports CCDNavigator.TheSky64
Imports System.Windows.Forms.DataVisualization.Charting
Imports CCDNavigator.DoubleExtensions
Imports Ionic.Zip
Namespace CCDNavigator
Partial Public Class Session
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the per-filter counts for the current target, or hides the panel when there are no
    ''' targets. Row visibility and labels come from Camera, while the header, counts and cycles
    ''' come from the target's own camera. Both Filter arrays are indexed 0 to 9 whatever
    ''' FilterCount is, so each needs at least ten entries or this throws.
    ''' </summary>
    Private Sub LoadFrameCounts()
        FrameCounts.Visible = Targets.N_Obj > 0
        If Targets.N_Obj > 0 Then
            ' A DSLR gets a single slot named Count, so only the first row shows.
            If Camera.CamType = "DSLR" Then
                Camera.FilterCount = 1
                Camera.Filter(0).Name = "Count"
            End If
            Dim TCam As New CamObj
            TCam.Init()
            ' TCam takes the camera stored for this target, and the times, counts and cycles shown
            ' below come from it.
            TCam = Cameras(Targets.DSOO(CurrentTarget).CamIndex)
            FrameCounts.Text = Targets.DSOO(CurrentTarget).Id & "  " & _
                TCam.SeqType & " for " & TCam.TimeUsed.ToHrAndMin & _
                " from " & TCam.ExposeFrom.ToLTUT & " until " & TCam.ExposeUntil.ToLTUT
            ' Row n shows only when FilterCount exceeds n. For example, FilterCount 4 shows rows 0
            ' to 3 and hides rows 4 to 9.
            FCL0.Visible = Camera.FilterCount > 0
            FCL1.Visible = Camera.FilterCount > 1
            FCL2.Visible = Camera.FilterCount > 2
            FCL3.Visible = Camera.FilterCount > 3
            FCL4.Visible = Camera.FilterCount > 4
            FCL5.Visible = Camera.FilterCount > 5
            FCL6.Visible = Camera.FilterCount > 6
            FCL7.Visible = Camera.FilterCount > 7
            FCL8.Visible = Camera.FilterCount > 8
            FCL9.Visible = Camera.FilterCount > 9
            FCT0.Visible = Camera.FilterCount > 0
            FCT1.Visible = Camera.FilterCount > 1
            FCT2.Visible = Camera.FilterCount > 2
            FCT3.Visible = Camera.FilterCount > 3
            FCT4.Visible = Camera.FilterCount > 4
            FCT5.Visible = Camera.FilterCount > 5
            FCT6.Visible = Camera.FilterCount > 6
            FCT7.Visible = Camera.FilterCount > 7
            FCT8.Visible = Camera.FilterCount > 8
            FCT9.Visible = Camera.FilterCount > 9
            FCL0.Text = Camera.Filter(0).Name
            FCL1.Text = Camera.Filter(1).Name
            FCL2.Text = Camera.Filter(2).Name
            FCL3.Text = Camera.Filter(3).Name
            FCL4.Text = Camera.Filter(4).Name
            FCL5.Text = Camera.Filter(5).Name
            FCL6.Text = Camera.Filter(6).Name
            FCL7.Text = Camera.Filter(7).Name
            FCL8.Text = Camera.Filter(8).Name
            FCL9.Text = Camera.Filter(9).Name
            ' Assigning a different Value raises that box's ValueChanged, which stores the count and
            ' calls this method again. An unchanged value raises nothing, which ends the loop.
            FCT0.Value = TCam.Filter(0).Count
            FCT1.Value = TCam.Filter(1).Count
            FCT2.Value = TCam.Filter(2).Count
            FCT3.Value = TCam.Filter(3).Count
            FCT4.Value = TCam.Filter(4).Count
            FCT5.Value = TCam.Filter(5).Count
            FCT6.Value = TCam.Filter(6).Count
            FCT7.Value = TCam.Filter(7).Count
            FCT8.Value = TCam.Filter(8).Count
            FCT9.Value = TCam.Filter(9).Count
            Cycles.Visible = TCam.SeqType = "Shuffle"
            CycleCount.Visible = TCam.SeqType = "Shuffle"
            ' Set for every sequence type, not only Shuffle. A changed value runs
            ' CycleCount_ValueChanged, which stores it and calls this method again.
            CycleCount.Value = TCam.SeqCycles
        End If
    End Sub
    ''' <summary>
    ''' Runs on Click, not CheckedChanged, so only a user click toggles the override. The flag is
    ''' stored on the target's camera. Turning the flag off moves ExposeFrom back to where the
    ''' schedule puts it, and the three refresh calls run either way.
    ''' </summary>
    Private Sub UseStartDelay_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UseStartDelay.Click
        Cameras(Targets.DSOO(CurrentTarget).CamIndex).DelayStartTime = UseStartDelay.Checked
        StartDelay.Visible = Cameras(Targets.DSOO(CurrentTarget).CamIndex).DelayStartTime
        ' This puts the target's own ExposeFrom in the box, which StartDelay_ValueChanged leaves
        ' alone, so this assignment does not run its clamps.
        ' The Value must still lie within the control's Minimum and Maximum, or the assignment
        ' throws.
        StartDelay.Value = Cameras(Targets.DSOO(CurrentTarget).CamIndex).ExposeFrom
        UseStartDelay.Text = IIf(UseStartDelay.Checked, "Start at " & Convert.ToDouble(StartDelay.Value).ToLTUT, "Override Start Time")
        ' With no override, the camera starts where the previous target's camera ends, or at the
        ' target's own From for the first target.
        If Not Cameras(Targets.DSOO(CurrentTarget).CamIndex).DelayStartTime Then
            If CurrentTarget > 0 Then
                Cameras(Targets.DSOO(CurrentTarget).CamIndex).ExposeFrom = Cameras(Targets.DSOO(CurrentTarget - 1).CamIndex).ExposeUntil
            Else
                Cameras(Targets.DSOO(CurrentTarget).CamIndex).ExposeFrom = Targets.DSOO(CurrentTarget).From
            End If
            ' The sequence is sized to the gap before the next camera starts, or up to the
            ' target's Until for the last target. For example, an ExposeFrom of 22.0 and a next
            ' ExposeFrom of 23.5 pass 1.5 to SetLRGB.
            If CurrentTarget = Targets.N_Obj - 1 Then
                Cameras(Targets.DSOO(CurrentTarget).CamIndex).SetLRGB(Targets.DSOO(CurrentTarget).Until - _
                     Cameras(Targets.DSOO(CurrentTarget).CamIndex).ExposeFrom)
            Else
                Cameras(Targets.DSOO(CurrentTarget).CamIndex).SetLRGB(Cameras(Targets.DSOO(CurrentTarget + 1).CamIndex).ExposeFrom - _
                     Cameras(Targets.DSOO(CurrentTarget).CamIndex).ExposeFrom)
            End If
        End If
        ' AdjustExposures runs first, so the panel and graph show the recomputed times.
        AdjustExposures()
        LoadFrameCounts()
        DrawGraph()
    End Sub

    ''' <summary>
    ''' Clamps a user-entered start time into the allowed window, stores it as the camera's
    ''' ExposeFrom and refreshes. Clamping is Static, so it keeps its value between calls and blocks
    ''' the ValueChanged events raised by the clamp assignments below. Those nested calls exit at
    ''' once.
    ''' </summary>
    Private Sub StartDelay_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartDelay.Click, StartDelay.ValueChanged
        ' Only a change by the user runs this: the code's own assignments put the target's
        ' ExposeFrom in the box, and the clamps below run while Clamping is set.
        Static Clamping As Boolean
        ' A Click that changes nothing leaves Value equal to ExposeFrom, so it also exits here.
        If Clamping Or StartDelay.Value = CDec(Cameras(Targets.DSOO(CurrentTarget).CamIndex).ExposeFrom) Then Exit Sub
        Clamping = True
        ' The bounds apply in this order: not before the target's From, not before the previous
        ' camera's ExposeFrom, not after the target's Until, and not after the next camera's
        ' ExposeFrom. For example, a From of 21.0, an Until of 23.0 and an entry of 20.5 give
        ' 21.0.
        If Convert.ToDouble(StartDelay.Value) < Targets.DSOO(CurrentTarget).From Then _
            StartDelay.Value = Targets.DSOO(CurrentTarget).From
        If CurrentTarget > 0 Then
            If Convert.ToDouble(StartDelay.Value) < Cameras(Targets.DSOO(CurrentTarget - 1).CamIndex).ExposeFrom Then _
                StartDelay.Value = Cameras(Targets.DSOO(CurrentTarget - 1).CamIndex).ExposeFrom
        End If
        If Convert.ToDouble(StartDelay.Value) > Targets.DSOO(CurrentTarget).Until Then _
            StartDelay.Value = Targets.DSOO(CurrentTarget).Until
        ' The next camera limits the start only when its own start is overridden. Otherwise the
        ' target's Until is the only upper bound.
        If CurrentTarget < Targets.N_Obj - 1 Then
            If Convert.ToDouble(StartDelay.Value) > Cameras(Targets.DSOO(CurrentTarget + 1).CamIndex).ExposeFrom _
                And Cameras(Targets.DSOO(CurrentTarget + 1).CamIndex).DelayStartTime Then _
                StartDelay.Value = Cameras(Targets.DSOO(CurrentTarget + 1).CamIndex).ExposeFrom
        End If
        ' Cleared before the value is stored, so later user edits get past the guard again.
        Clamping = False
        Cameras(Targets.DSOO(CurrentTarget).CamIndex).ExposeFrom = Convert.ToDouble(StartDelay.Value)
        UseStartDelay.Text = IIf(UseStartDelay.Checked, "Start at " & Convert.ToDouble(StartDelay.Value).ToLTUT, "Override Start Time")
        ' Only the last target is resized here, to the span up to its Until. For example, an Until
        ' of 23.0 and an ExposeFrom of 21.0 pass 2.0. For other targets only AdjustExposures runs.
        If CurrentTarget = Targets.N_Obj - 1 Then
            Cameras(Targets.DSOO(CurrentTarget).CamIndex).SetLRGB(Targets.DSOO(CurrentTarget).Until - _
                Cameras(Targets.DSOO(CurrentTarget).CamIndex).ExposeFrom)
        End If
        AdjustExposures()
        LoadFrameCounts()
        DrawGraph()
    End Sub

    ''' <summary>
    ''' Stores the edited count for filter slot 0, then takes one frame off if the camera's
    ''' ExposeUntil lies past the target's Until. The decrement raises this handler again, which
    ''' stores and tests the smaller count, so the count keeps stepping down while ExposeUntil stays
    ''' past Until and the count is above zero. The outer call then stores the final value and
    ''' refreshes again. Any exception here, including one from the nested calls, ends the handler
    ''' with no message.
    ''' </summary>
    Private Sub FCT0_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FCT0.ValueChanged
        Try
            Cameras(Targets.DSOO(CurrentTarget).CamIndex).Filter(0).Count = FCT0.Value
            ' For example, an Until of 23.0, an ExposeUntil of 23.2 and a count of 5 set the box
            ' to 4. A count of 0 is never decremented.
            If Cameras(Targets.DSOO(CurrentTarget).CamIndex).ExposeUntil > Targets.DSOO(CurrentTarget).Until And FCT0.Value > 0 Then _
                FCT0.Value -= 1
            Cameras(Targets.DSOO(CurrentTarget).CamIndex).Filter(0).Count = FCT0.Value
            AdjustExposures()
            LoadFrameCounts()
            DrawGraph()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as FCT0_ValueChanged, for filter slot 1.
    ''' </summary>
    Private Sub FCT1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FCT1.ValueChanged
        Try
            Cameras(Targets.DSOO(CurrentTarget).CamIndex).Filter(1).Count = FCT1.Value
            If Cameras(Targets.DSOO(CurrentTarget).CamIndex).ExposeUntil > Targets.DSOO(CurrentTarget).Until And FCT1.Value > 0 Then _
                FCT1.Value -= 1
            Cameras(Targets.DSOO(CurrentTarget).CamIndex).Filter(1).Count = FCT1.Value
            AdjustExposures()
            LoadFrameCounts()
            DrawGraph()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as FCT0_ValueChanged, for filter slot 2.
    ''' </summary>
    Private Sub FCT2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FCT2.ValueChanged
        Try
            Cameras(Targets.DSOO(CurrentTarget).CamIndex).Filter(2).Count = FCT2.Value
            If Cameras(Targets.DSOO(CurrentTarget).CamIndex).ExposeUntil > Targets.DSOO(CurrentTarget).Until And FCT2.Value > 0 Then _
                FCT2.Value -= 1
            Cameras(Targets.DSOO(CurrentTarget).CamIndex).Filter(2).Count = FCT2.Value
            AdjustExposures()
            LoadFrameCounts()
            DrawGraph()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as FCT0_ValueChanged, for filter slot 3.
    ''' </summary>
    Private Sub FCT3_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FCT3.ValueChanged
        Try
            Cameras(Targets.DSOO(CurrentTarget).CamIndex).Filter(3).Count = FCT3.Value
            If Cameras(Targets.DSOO(CurrentTarget).CamIndex).ExposeUntil > Targets.DSOO(CurrentTarget).Until And FCT3.Value > 0 Then _
                FCT3.Value -= 1
            Cameras(Targets.DSOO(CurrentTarget).CamIndex).Filter(3).Count = FCT3.Value
            AdjustExposures()
            LoadFrameCounts()
            DrawGraph()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as FCT0_ValueChanged, for filter slot 4.
    ''' </summary>
    Private Sub FCT4_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FCT4.ValueChanged
        Try
            Cameras(Targets.DSOO(CurrentTarget).CamIndex).Filter(4).Count = FCT4.Value
            If Cameras(Targets.DSOO(CurrentTarget).CamIndex).ExposeUntil > Targets.DSOO(CurrentTarget).Until And FCT4.Value > 0 Then _
                FCT4.Value -= 1
            Cameras(Targets.DSOO(CurrentTarget).CamIndex).Filter(4).Count = FCT4.Value
            AdjustExposures()
            LoadFrameCounts()
            DrawGraph()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as FCT0_ValueChanged, for filter slot 5.
    ''' </summary>
    Private Sub FCT5_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FCT5.ValueChanged
        Try
            Cameras(Targets.DSOO(CurrentTarget).CamIndex).Filter(5).Count = FCT5.Value
            If Cameras(Targets.DSOO(CurrentTarget).CamIndex).ExposeUntil > Targets.DSOO(CurrentTarget).Until And FCT5.Value > 0 Then _
                FCT5.Value -= 1
            Cameras(Targets.DSOO(CurrentTarget).CamIndex).Filter(5).Count = FCT5.Value
            AdjustExposures()
            LoadFrameCounts()
            DrawGraph()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as FCT0_ValueChanged, for filter slot 6.
    ''' </summary>
    Private Sub FCT6_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FCT6.ValueChanged
        Try
            Cameras(Targets.DSOO(CurrentTarget).CamIndex).Filter(6).Count = FCT6.Value
            If Cameras(Targets.DSOO(CurrentTarget).CamIndex).ExposeUntil > Targets.DSOO(CurrentTarget).Until And FCT6.Value > 0 Then _
                FCT6.Value -= 1
            Cameras(Targets.DSOO(CurrentTarget).CamIndex).Filter(6).Count = FCT6.Value
            AdjustExposures()
            LoadFrameCounts()
            DrawGraph()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as FCT0_ValueChanged, for filter slot 7.
    ''' </summary>
    Private Sub FCT7_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FCT7.ValueChanged
        Try
            Cameras(Targets.DSOO(CurrentTarget).CamIndex).Filter(7).Count = FCT7.Value
            If Cameras(Targets.DSOO(CurrentTarget).CamIndex).ExposeUntil > Targets.DSOO(CurrentTarget).Until And FCT7.Value > 0 Then _
                FCT7.Value -= 1
            Cameras(Targets.DSOO(CurrentTarget).CamIndex).Filter(7).Count = FCT7.Value
            AdjustExposures()
            LoadFrameCounts()
            DrawGraph()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as FCT0_ValueChanged, for filter slot 8.
    ''' </summary>
    Private Sub FCT8_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FCT8.ValueChanged
        Try
            Cameras(Targets.DSOO(CurrentTarget).CamIndex).Filter(8).Count = FCT8.Value
            If Cameras(Targets.DSOO(CurrentTarget).CamIndex).ExposeUntil > Targets.DSOO(CurrentTarget).Until And FCT8.Value > 0 Then _
                FCT8.Value -= 1
            Cameras(Targets.DSOO(CurrentTarget).CamIndex).Filter(8).Count = FCT8.Value
            AdjustExposures()
            LoadFrameCounts()
            DrawGraph()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as FCT0_ValueChanged, for filter slot 9, the last row.
    ''' </summary>
    Private Sub FCT9_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FCT9.ValueChanged
        Try
            Cameras(Targets.DSOO(CurrentTarget).CamIndex).Filter(9).Count = FCT9.Value
            If Cameras(Targets.DSOO(CurrentTarget).CamIndex).ExposeUntil > Targets.DSOO(CurrentTarget).Until And FCT9.Value > 0 Then _
                FCT9.Value -= 1
            Cameras(Targets.DSOO(CurrentTarget).CamIndex).Filter(9).Count = FCT9.Value
            AdjustExposures()
            LoadFrameCounts()
            DrawGraph()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Stores the cycle count and drops one cycle if ExposeFrom plus TimeUsed passes the target's
    ''' Until. For example, 21.0 plus 2.5 against an Until of 23.0 gives 23.5, so the box goes down
    ''' by one. Unlike the filter handlers, this one does not store the value again after the
    ''' decrement, because the nested ValueChanged call stores the smaller value.
    ''' </summary>
    Private Sub CycleCount_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CycleCount.ValueChanged
        Try
            Cameras(Targets.DSOO(CurrentTarget).CamIndex).SeqCycles = CycleCount.Value
            If Cameras(Targets.DSOO(CurrentTarget).CamIndex).ExposeFrom + Cameras(Targets.DSOO(CurrentTarget).CamIndex).TimeUsed > Targets.DSOO(CurrentTarget).Until And CycleCount.Value > 0 Then _
                CycleCount.Value -= 1
            AdjustExposures()
            LoadFrameCounts()
            DrawGraph()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens the camera editor on the target's camera and, on OK, replaces that camera while
    ''' keeping its start and end in the schedule.
    ''' </summary>
    Private Sub CamAdjust_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CamAdjust.Click
        ' The end time is captured before editing so the edited camera can be sized to the same
        ' span. For example, an ExposeFrom of 21.0 and an ExposeUntil of 23.0 give SetLRGB(2.0).
        Dim Zero As Double = Cameras(Targets.DSOO(CurrentTarget).CamIndex).ExposeUntil
        CameraEdit.Launch(Cameras(Targets.DSOO(CurrentTarget).CamIndex))
        If CameraEdit.DialogResult = DialogResult.OK Then
            ' The editor's copy takes the override flag and start time from the camera it
            ' replaces, so edits in the dialog cannot move them.
            CameraEdit.TCam.DelayStartTime = Cameras(Targets.DSOO(CurrentTarget).CamIndex).DelayStartTime
            CameraEdit.TCam.ExposeFrom = Cameras(Targets.DSOO(CurrentTarget).CamIndex).ExposeFrom
            CameraEdit.TCam.SetLRGB(Zero - CameraEdit.TCam.ExposeFrom)
            ' The new camera is stored before InitializeExposures and the refreshes run, so all of
            ' them see it.
            Cameras(Targets.DSOO(CurrentTarget).CamIndex) = CameraEdit.TCam
            InitializeExposures()
            LoadFrameCounts()
            DrawGraph()
        End If
    End Sub

End Class
End Namespace
