' Finds session targets and opens viewers for them, and builds the timeline of camera exposures
' across the planned targets. A target can be reached through the Find box or one of five
' thumbnail pictures. Either way, a Viewer in Main.Cascade already showing that target is brought
' forward; otherwise the Viewer in the Main.NextPane slot is replaced and that slot advances
' round-robin. LoadPictures then refreshes the thumbnails. Exposure times live on the Cameras
' entry picked by each target's CamIndex, so targets that share a camera share one
' ExposeFrom/ExposeUntil pair. InitializeExposures chains those times end to start, and
' CheckAndSetLimits clamps each one into its target's From–Until window.
Namespace CCDNavigator
Partial Public Class Session
    Inherits System.Windows.Forms.Form

    Private Sub FindButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FindButton.Click
        ' The previous search is offered as the default; a cancelled or blank entry leaves s
        ' empty, so the If below does nothing.
        FindString = Trim(InputBox("Enter Target ID: ", "Find Target", FindString))
        Dim x As Integer, i As Integer
        Dim s As Object = UCase(FindString)
        ' Every space is removed, not only repeated ones, so "m 31" becomes "M31" before it is
        ' compared with IDs and alias entries.
        x = s.IndexOf(" ")
        While x >= 0
            s = Mid(s, 1, x) + Mid(s, x + 2)
            x = s.IndexOf(" ")
        End While

        If Not s = "" Then
            ' Three passes run from strictest to loosest and stop at the first hit: exact ID, then
            ' whole alias entry, then any substring of the alias list.
            For x = 0 To Targets.N_Obj - 1
                If UCase(Targets.DSOO(x).Id) = s Then 'first try the easy match - matching ID
                    For i = 0 To Main.NCascade - 1
                        Try
                            ' An empty slot throws and a closed one is disposed; either way that
                            ' slot is skipped.
                            If Main.Cascade(i).DRO.ID = Targets.DSOO(x).Id AndAlso Not Main.Cascade(i).IsDisposed Then 'if the open DRO's target ID matches the one we're looking for, pop it to the top
                                Main.Cascade(i).Show()
                                ' Setting TopMost on and straight back off raises the window to
                                ' the front without leaving it pinned above other windows.
                                Main.Cascade(i).TopMost = True
                                Main.Cascade(i).TopMost = False
                                ' Rounds x down to the first index of its page of NCols*NRows
                                ' thumbnails; with 5 per page and x = 12, TargetRow = 10.
                                TargetRow = Math.Floor(x / (NCols * NRows)) * NCols * NRows
                                CurrentTarget = x
                                LoadPictures()
                                Exit Sub
                            End If
                        Catch ex As Exception
                        End Try
                    Next
                    'if not found then open a new pane and display it
                    Try
                        ' The slot's old Viewer is closed before being replaced; a failure because
                        ' the slot is empty or already closed is ignored.
                        Main.Cascade(Main.NextPane).Close()
                    Catch ex As Exception
                    End Try
                    Dim NewPane As New Viewer
                    Main.Cascade(Main.NextPane) = NewPane
                    Main.Cascade(Main.NextPane).Launch(Targets.DSOO(x))
                    ' Slots are reused round-robin, and after LastPane the next slot is 0, so the
                    ' pane opened longest ago is the one replaced.
                    Main.NextPane = IIf(Main.NextPane = Main.LastPane, 0, Main.NextPane + 1)
                    TargetRow = Math.Floor(x / (NCols * NRows)) * NCols * NRows
                    CurrentTarget = x
                    LoadPictures()
                    Exit Sub
                End If
            Next

            For x = 0 To Targets.N_Obj - 1
                ' The alias must be followed by ";" and a ";" is put before the list, so s has to
                ' be a whole alias entry, not part of one.
                If InStr(";" + UCase(Targets.DSOO(x).Aliases), ";" + s + ";") > 0 Then 'next try a match against a full alias string
                    For i = 0 To Main.NCascade - 1
                        Try
                            If Main.Cascade(i).DRO.ID = Targets.DSOO(x).Id AndAlso Not Main.Cascade(i).IsDisposed Then 'if the open DRO's target ID matches the one we're looking for, pop it to the top
                                Main.Cascade(i).Show()
                                Main.Cascade(i).TopMost = True
                                Main.Cascade(i).TopMost = False
                                TargetRow = Math.Floor(x / (NCols * NRows)) * NCols * NRows
                                CurrentTarget = x
                                LoadPictures()
                                Exit Sub
                            End If
                        Catch ex As Exception
                        End Try
                    Next
                    'if not found then open a new pane and display it
                    Try
                        Main.Cascade(Main.NextPane).Close()
                    Catch ex As Exception
                    End Try
                    Dim NewPane As New Viewer
                    Main.Cascade(Main.NextPane) = NewPane
                    Main.Cascade(Main.NextPane).Launch(Targets.DSOO(x))
                    Main.NextPane = IIf(Main.NextPane = Main.LastPane, 0, Main.NextPane + 1)
                    TargetRow = Math.Floor(x / (NCols * NRows)) * NCols * NRows
                    CurrentTarget = x
                    LoadPictures()
                    Exit Sub
                End If
            Next

            For x = 0 To Targets.N_Obj - 1
                ' Uses FindString with its spaces kept rather than s, and a hit anywhere inside
                ' the alias list is enough, so "31" matches any alias list containing "31".
                If InStr(UCase(Targets.DSOO(x).Aliases), UCase(FindString)) > 0 Then 'lastly try a match against the find string (probably a partial alias)
                    For i = 0 To Main.NCascade - 1
                        Try
                            If Main.Cascade(i).DRO.ID = Targets.DSOO(x).Id AndAlso Not Main.Cascade(i).IsDisposed Then 'if the open DRO's target ID matches the one we're looking for, pop it to the top
                                Main.Cascade(i).Show()
                                Main.Cascade(i).TopMost = True
                                Main.Cascade(i).TopMost = False
                                TargetRow = Math.Floor(x / (NCols * NRows)) * NCols * NRows
                                CurrentTarget = x
                                LoadPictures()
                                Exit Sub
                            End If
                        Catch ex As Exception
                        End Try
                    Next
                    'if not found then open a new pane and display it
                    Try
                        Main.Cascade(Main.NextPane).Close()
                    Catch ex As Exception
                    End Try
                    Dim NewPane As New Viewer
                    Main.Cascade(Main.NextPane) = NewPane
                    Main.Cascade(Main.NextPane).Launch(Targets.DSOO(x))
                    Main.NextPane = IIf(Main.NextPane = Main.LastPane, 0, Main.NextPane + 1)
                    TargetRow = Math.Floor(x / (NCols * NRows)) * NCols * NRows
                    CurrentTarget = x
                    LoadPictures()
                    Exit Sub
                End If
            Next

            ' Centres the message over this form by offsetting each window's position by half its
            ' size.
            PopUp.Launch(FindString & " is not in your session plan", Me.Location.X + (Me.Size.Width / 2) - (PopUp.Size.Width / 2), Me.Location.Y + (Me.Size.Height / 2) - (PopUp.Size.Height / 2))

        End If
    End Sub

    ''' <summary>
    ''' Unlike the Find path, it leaves TargetRow unchanged, because the clicked target is already
    ''' on the page being shown.
    ''' </summary>
    Private Sub ShowPix(ByVal x As Object)
        CurrentTarget = x
        For i = 0 To Main.NCascade - 1
            Try
                If Main.Cascade(i).DRO.ID = Targets.DSOO(CurrentTarget).Id AndAlso Not Main.Cascade(i).IsDisposed Then
                    Main.Cascade(i).Show()
                    Main.Cascade(i).TopMost = True
                    Main.Cascade(i).TopMost = False
                    LoadPictures()
                    Exit Sub
                End If
            Catch ex As Exception
            End Try
        Next

        Try
            Main.Cascade(Main.NextPane).Close()
        Catch ex As Exception
        End Try
        Dim NewPane As New Viewer
        Main.Cascade(Main.NextPane) = NewPane
        Main.Cascade(Main.NextPane).Launch(Targets.DSOO(CurrentTarget))
        Main.NextPane = IIf(Main.NextPane = Main.LastPane, 0, Main.NextPane + 1)
        LoadPictures()
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' The five boxes show targets TargetRow to TargetRow + 4 of the current page.
        ShowPix(TargetRow)
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        ShowPix(TargetRow + 1)
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        ShowPix(TargetRow + 2)
    End Sub

    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        ShowPix(TargetRow + 3)
    End Sub

    Private Sub PictureBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        ShowPix(TargetRow + 4)
    End Sub

    Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseAllToolStripMenuItem.Click
        CloseAll()
    End Sub

    Private Sub CloseAll()
        For i As Object = 0 To Main.NCascade - 1
            Try
                Main.Cascade(i).Close()
            Catch ex As Exception
            End Try
        Next
        ' Resetting to 0 makes the next Viewer that is opened fill slot 0 again.
        Main.NextPane = 0
        Favorites.Close()
        Me.TopMost = True
        Me.TopMost = False
    End Sub

    Public Sub InitializeExposures()
        ' Each target gets an equal share of the span from SessStart to DarkEnd; a span of 6 over
        ' 3 targets gives dx = 2.
        Dim dx = (DarkEnd - SessStart) / Targets.N_Obj
        If (Targets.N_Obj > 0) Then
            For i As Integer = 0 To Targets.N_Obj - 1
                ' A camera with DelayStartTime keeps its own ExposeFrom. Other cameras start where
                ' the previous target's camera ends, and the first target's camera starts at that
                ' target's From.
                If (Not Cameras(Targets.DSOO(i).CamIndex).DelayStartTime) Then
                    If (i = 0) Then '    fIRST EXPOSURE - SET START TIME TO TARGET START TIME
                        Cameras(Targets.DSOO(i).CamIndex).ExposeFrom = Targets.DSOO(i).From
                    Else '   ALL OTHERS - CHECK IF WE CAN START WHEN PREVIOUS FINISHED
                        Cameras(Targets.DSOO(i).CamIndex).ExposeFrom = Cameras(Targets.DSOO(i - 1).CamIndex).ExposeUntil
                    End If
                End If
                ' The even share is applied to delayed cameras too; CheckAndSetLimits then pulls
                ' the start and end inside the target's window.
                Cameras(Targets.DSOO(i).CamIndex).SetLRGB(dx)
                CheckAndSetLimits(i) '   CHECK THAT EXPOSURE PLAN DOES NOT EXTEND BEYOND SCHEDULED TARGET CLICK TIMES
            Next
            ' If the final exposure stops before its target's Until, it is lengthened to run up to
            ' Until and then clamped again.
            If Cameras(Targets.DSOO(Targets.N_Obj - 1).CamIndex).ExposeUntil < Targets.DSOO(Targets.N_Obj - 1).Until Then
                Cameras(Targets.DSOO(Targets.N_Obj - 1).CamIndex).SetLRGB(Targets.DSOO(Targets.N_Obj - 1).Until - Cameras(Targets.DSOO(Targets.N_Obj - 1).CamIndex).ExposeFrom)
                CheckAndSetLimits(Targets.N_Obj - 1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each target is clamped first. Each later target then either cuts it short so it ends where
    ''' that delayed-start target begins, or has its own start moved to where this target ends.
    ''' </summary>
    Private Sub AdjustExposures()
        For i = 0 To Targets.N_Obj - 1
            CheckAndSetLimits(i)
            For j = i + 1 To Targets.N_Obj - 1
                'check end first
                If Cameras(Targets.DSOO(j).CamIndex).DelayStartTime Then
                    If Cameras(Targets.DSOO(i).CamIndex).ExposeUntil > Cameras(Targets.DSOO(j).CamIndex).ExposeFrom Then
                        ' Shortens target i so that it ends exactly at j's fixed start; the value
                        ' passed is a length measured from i's ExposeFrom.
                        Cameras(Targets.DSOO(i).CamIndex).SetLRGB(Cameras(Targets.DSOO(j).CamIndex).ExposeFrom - Cameras(Targets.DSOO(i).CamIndex).ExposeFrom)
                    End If
                Else
                    ' Only targets without a delayed start are moved, and their ExposeFrom is set
                    ' directly without calling SetLRGB.
                    If (Cameras(Targets.DSOO(j).CamIndex).ExposeFrom <> (Cameras(Targets.DSOO(i).CamIndex).ExposeUntil)) Then
                        Cameras(Targets.DSOO(j).CamIndex).ExposeFrom = Cameras(Targets.DSOO(i).CamIndex).ExposeUntil
                    End If
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' The start is raised first so that any shortened length is measured from the clamped start.
    ''' For example, From 10, Until 20, ExposeFrom 8 and ExposeUntil 25 give ExposeFrom 10 and
    ''' SetLRGB(10). A start later than From, or an end earlier than Until, is left as it is.
    ''' </summary>
    Private Sub CheckAndSetLimits(ByVal x As Integer)
        If Cameras(Targets.DSOO(x).CamIndex).ExposeFrom < Targets.DSOO(x).From Then Cameras(Targets.DSOO(x).CamIndex).ExposeFrom = Targets.DSOO(x).From
        If Cameras(Targets.DSOO(x).CamIndex).ExposeUntil > Targets.DSOO(x).Until Then Cameras(Targets.DSOO(x).CamIndex).SetLRGB(Targets.DSOO(x).Until - Cameras(Targets.DSOO(x).CamIndex).ExposeFrom)
    End Sub

End Class
End Namespace
