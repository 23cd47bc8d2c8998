' Shows one page of up to five targets on the session planning form, and charts across the dark
' period when each of those targets is exposed, when it transits, when it is blocked by the
' horizon and when the moon is up. TargetRow is the index of the first target on the page, and
' CurrentTarget is the highlighted one. The paging handlers set both and then call LoadPictures,
' which fills the labels, photos and status text and finishes by calling DrawGraph. Both methods
' read the same slot offsets, TargetRow through TargetRow + 4.
Namespace CCDNavigator
Partial Public Class Session
    Inherits System.Windows.Forms.Form

    Private Sub LoadPictures()
        Me.Text = "Session Plan For " & SessDate.DayOfWeek.ToString & " " & SessDate.ToShortDateString

        Targets.DSOO(CurrentTarget).CamIndex = Targets.DSOO(CurrentTarget).CamIndex
        ' The start-delay controls reflect the camera assigned to the current target, so they
        ' change whenever CurrentTarget moves.
        UseStartDelay.Checked = Cameras(Targets.DSOO(CurrentTarget).CamIndex).DelayStartTime
        StartDelay.Value = Cameras(Targets.DSOO(CurrentTarget).CamIndex).ExposeFrom
        UseStartDelay.Text = IIf(UseStartDelay.Checked, "Start at " & CDbl(StartDelay.Value).ToLTUT, "Override Start Time")
        StartDelay.Visible = Cameras(Targets.DSOO(CurrentTarget).CamIndex).DelayStartTime

        ' The paging buttons are enabled only when there are more than five targets. Finding needs
        ' at least one target.
        RowFirst.Enabled = Targets.N_Obj > 5
        PageDown.Enabled = Targets.N_Obj > 5
        PageUp.Enabled = Targets.N_Obj > 5
        RowLast.Enabled = Targets.N_Obj > 5
        FindButton.Enabled = Targets.N_Obj > 0

        LoadFrameCounts()
        Me.Refresh()
        ' Page number is TargetRow divided by the page size, plus one. For example, 12 targets
        ' with 5 per page at TargetRow 10 gives "12 targets - Page 3 of 3", since 10 / 5 + 1 = 3
        ' and Ceiling(12 / 5) = 3.
        ListStatus.Text = IIf(Targets.N_Obj = 0, "0 targets", Targets.N_Obj.ToString & IIf(Targets.N_Obj > 1, " targets", " target")) & IIf(Targets.N_Obj > 0, " - Page " & (TargetRow / (NRows * NCols) + 1).ToString & " of " & Math.Ceiling(Targets.N_Obj / (NRows * NCols)).ToString, "")
        ' A slot is filled only when its index is inside the target count. Otherwise its label and
        ' picture are hidden, which is how the last page shows fewer than five.
        If TargetRow < Targets.N_Obj Then
            Label1.Text = Targets.DSOO(TargetRow).Id : Label1.Visible = True
            Label1.BackColor = IIf(TargetRow = CurrentTarget, Main.HiLiteColor, Main.NormalColor)
            ' The photo file is read into memory before decoding, so the file itself is not held
            ' open by the image. Any read or decode failure leaves the picture blank instead of
            ' stopping the page load.
            Try : PictureBox1.Image = System.Drawing.Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(CryptName(Main.Folder_Catalogs & Targets.DSOO(TargetRow).Photo))))
            Catch ex As Exception : PictureBox1.Image = Nothing : End Try : PictureBox1.Visible = True
            Try : Main.Cascade(Main.NextPane).Close() : Catch ex As Exception : End Try
        Else : Label1.Visible = False : PictureBox1.Visible = False : End If

        ' Slots two to five repeat the first slot's steps at offsets 1 to 4.
        If TargetRow + 1 < Targets.N_Obj Then
            Label2.Text = Targets.DSOO(TargetRow + 1).Id : Label2.Visible = True
            Label2.BackColor = IIf(TargetRow + 1 = CurrentTarget, Main.HiLiteColor, Main.NormalColor)
            Try : PictureBox2.Image = System.Drawing.Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(CryptName(Main.Folder_Catalogs & Targets.DSOO(TargetRow + 1).Photo))))
            Catch ex As Exception : PictureBox2.Image = Nothing : End Try : PictureBox2.Visible = True
            Try : Main.Cascade(Main.NextPane).Close() : Catch ex As Exception : End Try
        Else : Label2.Visible = False : PictureBox2.Visible = False : End If

        If TargetRow + 2 < Targets.N_Obj Then
            Label3.Text = Targets.DSOO(TargetRow + 2).Id : Label3.Visible = True
            Label3.BackColor = IIf(TargetRow + 2 = CurrentTarget, Main.HiLiteColor, Main.NormalColor)
            Try : PictureBox3.Image = System.Drawing.Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(CryptName(Main.Folder_Catalogs & Targets.DSOO(TargetRow + 2).Photo))))
            Catch ex As Exception : PictureBox3.Image = Nothing : End Try : PictureBox3.Visible = True
            Try : Main.Cascade(Main.NextPane).Close() : Catch ex As Exception : End Try
        Else : Label3.Visible = False : PictureBox3.Visible = False : End If

        If TargetRow + 3 < Targets.N_Obj Then
            Label4.Text = Targets.DSOO(TargetRow + 3).Id : Label4.Visible = True
            Label4.BackColor = IIf(TargetRow + 3 = CurrentTarget, Main.HiLiteColor, Main.NormalColor)
            Try : PictureBox4.Image = System.Drawing.Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(CryptName(Main.Folder_Catalogs & Targets.DSOO(TargetRow + 3).Photo))))
            Catch ex As Exception : PictureBox4.Image = Nothing : End Try : PictureBox4.Visible = True
            Try : Main.Cascade(Main.NextPane).Close() : Catch ex As Exception : End Try
        Else : Label4.Visible = False : PictureBox4.Visible = False : End If

        If TargetRow + 4 < Targets.N_Obj Then
            Label5.Text = Targets.DSOO(TargetRow + 4).Id : Label5.Visible = True
            Label5.BackColor = IIf(TargetRow + 4 = CurrentTarget, Main.HiLiteColor, Main.NormalColor)
            Try : PictureBox5.Image = System.Drawing.Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(CryptName(Main.Folder_Catalogs & Targets.DSOO(TargetRow + 4).Photo))))
            Catch ex As Exception : PictureBox5.Image = Nothing : End Try : PictureBox5.Visible = True
            Try : Main.Cascade(Main.NextPane).Close() : Catch ex As Exception : End Try
        Else : Label5.Visible = False : PictureBox5.Visible = False : End If

        DrawGraph()
        ' Setting TopMost on and then off raises the form to the front without leaving it pinned
        ' above other windows.
        Me.TopMost = True : Me.TopMost = False
    End Sub
    Private Sub DrawGraph()
        ' The dark period is sampled at NL = 260 evenly spaced points, and the chart's x value is
        ' the sample index, not a time.
        Dim F As Double = SessStart, NL As Integer = 260, I As Integer, J As Integer, N As Double = DarkStart
        For J = 0 To 4
            ' Empty slots get a blank legend entry so the five series keep their positions.
            Chart1.Series("Target" & J.ToString).LegendText = IIf(TargetRow + J < Targets.N_Obj, Targets.DSOO(TargetRow + J).Id, " ")
            Chart1.Series("Target" & J.ToString).Points.Clear()
        Next J
        Chart1.Series("Transit").Points.Clear()
        Chart1.Series("Obstruction").Points.Clear()
        Chart1.Series("Moon").Points.Clear()
        Dim K As Integer
        For I = 0 To NL - 1
            N = DarkStart + I * DarkDur() / NL
            ' Samples before SessStart add only a moon point, so target series start at the
            ' session start.
            If N >= SessStart Then
                For J = 0 To 4
                    ' K is the sample index of the target's transit. For example, a transit a
                    ' quarter of the way into the dark period gives Floor(260 * 0.25) = 65, and a
                    ' K of 0 is moved to 1.
                    K = Math.Floor(NL * (Targets.DSOO(TargetRow + J).Transit - DarkStart) / DarkDur)
                    K = IIf(K = 0, 1, K)
                    ' A slot plots at height 5 - J (slot one at 5, slot five at 1) only while the
                    ' sample time is inside its camera's exposure window, from ExposeFrom for
                    ' TimeUsed. Samples with nothing to show are written as -1.
                    If TargetRow + J < Targets.N_Obj And N >= Cameras(Targets.DSOO(TargetRow + J).CamIndex).ExposeFrom And N <= Cameras(Targets.DSOO(TargetRow + J).CamIndex).ExposeFrom + Cameras(Targets.DSOO(TargetRow + J).CamIndex).TimeUsed Then
                        Chart1.Series("Target" & J.ToString).Points.AddXY(I, 5 - J)
                        Chart1.Series("Transit").Points.AddXY(I, IIf(I = K, 5 - J, -1))
                        ' Obstruction marks samples where the horizon profile, taken at the
                        ' target's azimuth plus 180, is higher than the target's elevation.
                        Chart1.Series("Obstruction").Points.AddXY(I, IIf(Observatory.Horizon(Range(Targets.DSOO(TargetRow + J).AZ(N) + 180)) > Targets.DSOO(TargetRow + J).EL(N), 5 - J, -1))
                    Else : Chart1.Series("Target" & J.ToString).Points.AddXY(I, -1)
                        Chart1.Series("Transit").Points.AddXY(I, -1)
                        Chart1.Series("Obstruction").Points.AddXY(I, -1)
                    End If
                Next J
            End If
            ' The moon is drawn along height 0 whenever its elevation is above zero.
            Chart1.Series("Moon").Points.AddXY(I, IIf(Moon.EL(N) > 0, 0, -1))
        Next I
        SessTime.Text = SessDur().ToHrAndMin
        ' The five time labels sit at the start, quarter points and end of the dark period,
        ' matching the 260-sample x range.
        T1.Text = DarkStart.ToLTUT
        T2.Text = (DarkStart + 0.25 * DarkDur).ToLTUT
        T3.Text = (DarkStart + 0.5 * DarkDur).ToLTUT
        T4.Text = (DarkStart + 0.75 * DarkDur).ToLTUT
        T5.Text = DarkEnd.ToLTUT

    End Sub
    Private Sub RowFirst_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RowFirst.Click
        TargetRow = 0 : CurrentTarget = 0 : LoadPictures()
    End Sub
    Private Sub RowLast_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RowLast.Click
        ' Steps a whole page at a time until the next page would start at or past the last target,
        ' and makes that page's first target current. For example, 12 targets with 5 per page stop
        ' at 10. With no targets it stays at 0.
        TargetRow = 0 : Do While TargetRow + NRows * NCols < Targets.N_Obj : TargetRow += NRows * NCols : Loop : CurrentTarget = TargetRow : LoadPictures()
    End Sub
    Private Sub PageUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageUp.Click
        ' Steps back one page and clamps at 0. For example, TargetRow 3 with 5 per page goes to 0,
        ' and the current target follows the first slot.
        TargetRow = IIf(TargetRow - NRows * NCols >= 0, TargetRow - NRows * NCols, IIf(TargetRow - NRows * NCols < 0, 0, TargetRow)) : CurrentTarget = TargetRow : LoadPictures()
    End Sub
    Private Sub PageDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageDown.Click
        ' Advances only when the next page would start inside the list. For example, with 12
        ' targets, TargetRow 10 stays at 10.
        TargetRow = IIf(TargetRow + NRows * NCols < Targets.N_Obj, TargetRow + NRows * NCols, TargetRow) : CurrentTarget = TargetRow : LoadPictures()
    End Sub
End Class
End Namespace
