' Builds an acquisition plan from the session's target list and camera profiles, and handles the
' session form's menu commands for viewing, exporting, saving, loading, clearing and initializing
' targets. CreatePlan fills the shared Plan with one entry per target, using TPlan as scratch
' space. Each entry holds the filter series taken from the target's camera profile. For the
' Staircase type, the series are mirrored around the filter with the largest Priority value, and
' frames are shifted so that this middle series is centred on the target's transit. The view and
' export handlers call CreatePlan before reading Plan, so Plan always reflects the current target
' list.
Imports System.Xml
Namespace CCDNavigator
Partial Public Class Session
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds Plan from scratch on every call. Entry i of Plan matches target i of Targets.DSOO,
    ''' and each entry's series list is built from the filters that have frames in that target's
    ''' camera profile (Cameras indexed by CamIndex).
    ''' </summary>
    Public Sub CreatePlan()
        Dim i, j, nexp As Integer
        Dim tprev, ObjDur As Double
        ' Both lists are reset first. TPlan only holds the compacted copy of a staircase entry
        ' before that copy is written back into Plan.
        Plan.Init()
        TPlan.Init()
        Plan.NTargets = Targets.N_Obj
        TPlan.NTargets = Plan.NTargets
        Plan.GuideMode = Camera.GuidingMode
        TPlan.GuideMode = Plan.GuideMode
        For i = 0 To Targets.N_Obj - 1
            Plan.List(i).ID = Targets.DSOO(i).Id
            Plan.List(i).RA = Targets.DSOO(i).RA
            Plan.List(i).DC = Targets.DSOO(i).DC
            Plan.List(i).PA = Targets.DSOO(i).PA
            Plan.List(i).Transit = Targets.DSOO(i).Transit
            Plan.List(i).GuideStar = Targets.DSOO(i).GuideStar
            Plan.List(i).GuideMag = Targets.DSOO(i).GuideMag
            ' StartTime is in days, the same unit as the durations below after they are divided by
            ' 86400. A value of 1 or more lies past the end of SessDate, so the entry is dated the
            ' following day.
            Plan.List(i).StartTime = Cameras(Targets.DSOO(i).CamIndex).ExposeFrom
            If Plan.List(i).StartTime < 1 Then
                Plan.List(i).StartDate = SessDate
            Else
                Plan.List(i).StartDate = DateAdd(DateInterval.Day, 1, SessDate)
            End If
            Plan.List(i).Repeat = Cameras(Targets.DSOO(i).CamIndex).SeqCycles
            Plan.List(i).SeriesType = Cameras(Targets.DSOO(i).CamIndex).SeqType
            ' nexp counts only the filters with a frame count above zero, so Series stays packed
            ' with no empty slots.
            nexp = 0
            For j = 0 To Camera.FilterCount - 1
                If Cameras(Targets.DSOO(i).CamIndex).Filter(j).Count > 0 Then
                    ' Name, slot and priority come from the global Camera filter table. Exposure,
                    ' bin and count come from the target's own camera profile, and the guide
                    ' exposure comes from GuideExposure for this target and filter.
                    Plan.List(i).Series(nexp).Filter = Camera.Filter(j).Name
                    Plan.List(i).Series(nexp).Slot = Camera.Filter(j).Slot
                    Plan.List(i).Series(nexp).Priority = Camera.Filter(j).Priority
                    Plan.List(i).Series(nexp).Exposure = Cameras(Targets.DSOO(i).CamIndex).Filter(j).Secs
                    Plan.List(i).Series(nexp).Bin = Cameras(Targets.DSOO(i).CamIndex).Filter(j).Bin
                    Plan.List(i).Series(nexp).Count = Cameras(Targets.DSOO(i).CamIndex).Filter(j).Count
                    Plan.List(i).Series(nexp).GuideExp = GuideExposure(i, j)
                    nexp = nexp + 1
                End If
            Next
            ' An entry with no used filters keeps NSeries at 0 and skips the staircase layout
            ' entirely.
            Plan.List(i).NSeries = nexp
            If Plan.List(i).NSeries > 0 Then
                If Plan.List(i).SeriesType = "Staircase" Then
                    ' Exchange sort into ascending Priority order. After it runs, the series with
                    ' the largest Priority value sits last and becomes the middle of the
                    ' staircase.
                    For j = 0 To Plan.List(i).NSeries - 2
                        For k = j + 1 To Plan.List(i).NSeries - 1
                            If Plan.List(i).Series(j).Priority > Plan.List(i).Series(k).Priority Then
                                Dim tmp As New PlanClass.SeriesClass
                                tmp = Plan.List(i).Series(j)
                                Plan.List(i).Series(j) = Plan.List(i).Series(k)
                                Plan.List(i).Series(k) = tmp
                            End If
                        Next
                    Next
                    ' Mirrors every series except the last one onto the end, in reverse order. The
                    ' mirrored copy takes the floored half of the frames and the original keeps
                    ' the rest. For example, A B C becomes A B C B A, and an A count of 5 splits
                    ' into 3 on the left and 2 on the right.
                    For j = 0 To Plan.List(i).NSeries - 2
                        Plan.List(i).Series(j + Plan.List(i).NSeries).Filter = Plan.List(i).Series(Plan.List(i).NSeries - 2 - j).Filter
                        Plan.List(i).Series(j + Plan.List(i).NSeries).Slot = Plan.List(i).Series(Plan.List(i).NSeries - 2 - j).Slot
                        Plan.List(i).Series(j + Plan.List(i).NSeries).Priority = Plan.List(i).Series(Plan.List(i).NSeries - 2 - j).Priority
                        Plan.List(i).Series(j + Plan.List(i).NSeries).Exposure = Plan.List(i).Series(Plan.List(i).NSeries - 2 - j).Exposure
                        Plan.List(i).Series(j + Plan.List(i).NSeries).Bin = Plan.List(i).Series(Plan.List(i).NSeries - 2 - j).Bin
                        Plan.List(i).Series(j + Plan.List(i).NSeries).GuideExp = Plan.List(i).Series(Plan.List(i).NSeries - 2 - j).GuideExp
                        Plan.List(i).Series(j + Plan.List(i).NSeries).Count = Math.Floor(Plan.List(i).Series(Plan.List(i).NSeries - 2 - j).Count / 2.0)
                        Plan.List(i).Series(Plan.List(i).NSeries - 2 - j).Count = Plan.List(i).Series(Plan.List(i).NSeries - 2 - j).Count - Plan.List(i).Series(j + Plan.List(i).NSeries).Count
                    Next
                    ' N series become 2N−1. For N = 1, nothing is mirrored and the single series
                    ' stays in the middle.
                    Plan.List(i).NSeries = Plan.List(i).NSeries + (Plan.List(i).NSeries - 1)
                    ' iseg is the index of the unsplit middle series. For five series, floor(5/2)
                    ' = 2.
                    Dim iseg As Integer = Math.Floor(Plan.List(i).NSeries / 2.0)
                    ' Only bins 1, 2 and 3 add a download time. Any other bin adds nothing.
                    ObjDur += IIf(Plan.List(i).Series(iseg).Bin = 1, Camera.Download1x1, 0)
                    ObjDur += IIf(Plan.List(i).Series(iseg).Bin = 2, Camera.Download2x2, 0)
                    ObjDur += IIf(Plan.List(i).Series(iseg).Bin = 3, Camera.Download3x3, 0)
                    ' The middle series' duration is count × (download + exposure) × (1 +
                    ' Overhead%). For example, 10 frames of 300 s with a 10 s download and 5%
                    ' overhead give 10 × 310 × 1.05 = 3255 s, which is about 0.0377 days after the
                    ' conversion below.
                    ObjDur = Plan.List(i).Series(iseg).Count * (ObjDur + Plan.List(i).Series(iseg).Exposure) * (1 + Camera.Overhead / 100.0)
                    ObjDur = ObjDur / 86400.0
                    Dim ttransit As Double = Plan.List(i).Transit
                    Dim moved As Boolean = True
                    Dim direction As String = ""
                    ' Moves one frame at a time between a left-hand series and its mirror until
                    ' the middle series' midpoint can no longer be moved toward transit. The loop
                    ' also ends when no series with frames is found before the middle.
                    Do While moved
                        moved = False
                        tprev = 0
                        ' tprev is the total time in days of every series left of the middle,
                        ' using the same formula as the middle series.
                        For j = 0 To iseg - 1
                            tprev += IIf(Plan.List(i).Series(j).Bin = 1, (Plan.List(i).Series(j).Count * (Camera.Download1x1 + Plan.List(i).Series(j).Exposure) * (1 + Camera.Overhead / 100.0)), 0)
                            tprev += IIf(Plan.List(i).Series(j).Bin = 2, (Plan.List(i).Series(j).Count * (Camera.Download2x2 + Plan.List(i).Series(j).Exposure) * (1 + Camera.Overhead / 100.0)), 0)
                            tprev += IIf(Plan.List(i).Series(j).Bin = 3, (Plan.List(i).Series(j).Count * (Camera.Download3x3 + Plan.List(i).Series(j).Exposure) * (1 + Camera.Overhead / 100.0)), 0)
                        Next
                        tprev = tprev / 86400.0
                        ' ttmid is the time at which the middle series is half done. It is
                        ' compared with transit in the same day units as StartTime.
                        Dim ttmid As Double = Plan.List(i).StartTime + tprev + ObjDur / 2.0
                        ' If the midpoint falls after transit, a frame moves from the first
                        ' non-empty left series to its mirror. For example, a left A of 3 and a
                        ' right A of 2 become 2 and 3, and tprev shrinks by one A frame.
                        If ttmid > ttransit Then
                            j = 0
                            Do While Plan.List(i).Series(j).Count = 0
                                j = j + 1
                            Loop
                            ' A move is allowed only when the non-empty series found lies left of
                            ' the middle. The middle series is never split.
                            If j < iseg Then
                                ' Once frames have started moving one way, a move in the opposite
                                ' direction is refused. This stops the loop at the closest step
                                ' instead of letting it swing back and forth around transit.
                                If direction = "Down" Or direction = "" Then
                                    Plan.List(i).Series(j).Count = Plan.List(i).Series(j).Count - 1
                                    Plan.List(i).Series(Plan.List(i).NSeries - j - 1).Count = Plan.List(i).Series(Plan.List(i).NSeries - j - 1).Count + 1
                                    direction = "Down"
                                    moved = True
                                End If
                            End If
                        End If
                        ' If the midpoint falls before transit, a frame moves from the right-most
                        ' non-empty mirrored series back to its left partner. This lengthens tprev
                        ' and pushes the midpoint later.
                        If ttmid < ttransit Then
                            j = 0
                            Do While Plan.List(i).Series(Plan.List(i).NSeries - j - 1).Count = 0
                                j = j + 1
                            Loop
                            If j < iseg Then
                                If direction = "Up" Or direction = "" Then
                                    Plan.List(i).Series(Plan.List(i).NSeries - j - 1).Count = Plan.List(i).Series(Plan.List(i).NSeries - j - 1).Count - 1
                                    Plan.List(i).Series(j).Count = Plan.List(i).Series(j).Count + 1
                                    direction = "Up"
                                    moved = True
                                End If
                            End If
                        End If
                    Loop
                    ' Copies into TPlan only the series that still have frames, so a side emptied
                    ' by the balancing disappears from the plan. The target's header fields are
                    ' copied along with them.
                    nexp = 0
                    For j = 0 To Plan.List(i).NSeries - 1
                        TPlan.List(i).ID = Plan.List(i).ID
                        TPlan.List(i).RA = Plan.List(i).RA
                        TPlan.List(i).DC = Plan.List(i).DC
                        TPlan.List(i).PA = Plan.List(i).PA
                        TPlan.List(i).Transit = Plan.List(i).Transit
                        TPlan.List(i).GuideStar = Plan.List(i).GuideStar
                        TPlan.List(i).GuideMag = Plan.List(i).GuideMag
                        TPlan.List(i).StartTime = Plan.List(i).StartTime
                        TPlan.List(i).StartDate = Plan.List(i).StartDate
                        TPlan.List(i).SeriesType = Plan.List(i).SeriesType
                        TPlan.List(i).Repeat = Plan.List(i).Repeat
                        If Plan.List(i).Series(j).Count > 0 Then
                            TPlan.List(i).Series(nexp).Filter = Plan.List(i).Series(j).Filter
                            TPlan.List(i).Series(nexp).Slot = Plan.List(i).Series(j).Slot
                            TPlan.List(i).Series(nexp).Priority = Plan.List(i).Series(j).Priority
                            TPlan.List(i).Series(nexp).Exposure = Plan.List(i).Series(j).Exposure
                            TPlan.List(i).Series(nexp).Bin = Plan.List(i).Series(j).Bin
                            TPlan.List(i).Series(nexp).GuideExp = Plan.List(i).Series(j).GuideExp
                            TPlan.List(i).Series(nexp).Count = Plan.List(i).Series(j).Count
                            nexp = nexp + 1
                        End If
                    Next
                    TPlan.List(i).NSeries = nexp
                    ' Plan now holds this target's compacted staircase series.
                    Plan.List(i) = TPlan.List(i)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shows the rebuilt plan as text, titled with the session date as month/day/year. Nothing
    ''' happens when the target list is empty.
    ''' </summary>
    Private Sub ViewToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewToolStripMenuItem2.Click
        If Targets.N_Obj > 0 Then
            CreatePlan()
            ViewPlan.Launch("Session Plan for " & SessDate.Month.ToString & "/" & SessDate.Day.ToString & "/" & SessDate.Year.ToString, Plan.ExportText)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the plan and writes it in the format selected by Camera.Acquisition. The chosen
    ''' folder is saved to the profile first, then the plan file is written.
    ''' </summary>
    Private Sub ExportToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToolStripMenuItem2.Click
        Dim Fname As String
        Dim i As Integer
        If Targets.N_Obj > 0 Then
            CreatePlan()
            ' If the remembered save folder no longer exists, it falls back to the sessions folder
            ' and the profile is saved immediately.
            Dim Fs As Object = CreateObject("Scripting.FilesystemObject")
            If Not (Fs.FolderExists(Main.SaveFileFolder)) Then
                Main.SaveFileFolder = Main.Folder_Sessions
                Main.Export(Main.Folder_Profiles & Main.ProfileName & ".xml")
            End If
            ' The default name starts with a prefix chosen by the acquisition program. Values
            ' other than ACP and MaximDL keep CCDN. The date parts are appended without zero
            ' padding.
            Fname = "CCDN"
            If Camera.Acquisition = "CCDAP" Then
                Fname = "CCDN"
            End If
            If Camera.Acquisition = "ACP" Then
                Fname = "ACP"
            End If
            If Camera.Acquisition = "MaximDL" Then
                Fname = "MaximDL"
            End If
            Fname = Fname & "-" & SessDate.Year.ToString & "-" & SessDate.Month.ToString & "-" & SessDate.Day.ToString
            SaveFileDialog1.Title = "Export Session Plan"
            ' CCDAP plans are offered as XML. Every other acquisition choice is offered as text.
            If Camera.Acquisition = "CCDAP" Then
                SaveFileDialog1.Filter = "xml files|*.xml"
            Else
                SaveFileDialog1.Filter = "txt files|*.txt"
            End If
            SaveFileDialog1.InitialDirectory = Main.SaveFileFolder
            SaveFileDialog1.FileName = Trim(Fname)
            If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                Fname = SaveFileDialog1.FileName
                ' The extension is cut off, so Plan.Export receives the name without it.
                If InStr(Fname, ".xml") > 0 Then
                    Fname = Fname.Substring(0, Len(Fname) - 4)
                End If
                If InStr(Fname, ".txt") > 0 Then
                    Fname = Fname.Substring(0, Len(Fname) - 4)
                End If
                ' Walks back to the last folder separator so the chosen folder, with its trailing
                ' separator, is remembered in the profile for the next export.
                i = Len(Fname)
                Do Until Mid(Fname, i, 1) = "\" Or Mid(Fname, i, 1) = IO.Path.DirectorySeparatorChar Or i <= 0
                    i = i - 1
                Loop
                Main.SaveFileFolder = Mid(Fname, 1, i)
                Main.Export(Main.Folder_Profiles & Main.ProfileName & ".xml")
                Plan.Export(Fname)
                PopUp.Launch("Session plan has been exported", Me.Location.X + (Me.Size.Width / 2) - (PopUp.Size.Width / 2), Me.Location.Y + (Me.Size.Height / 2) - (PopUp.Size.Height / 2))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clearing puts each target's RA and DC back to its X_RA and X_DC values and resets PA to
    ''' Camera.InitPA before the list is emptied.
    ''' </summary>
    Private Sub ClearToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearToolStripMenuItem2.Click
        If Targets.N_Obj > 0 Then
            For i = 0 To Targets.N_Obj - 1
                Targets.DSOO(i).RA = Targets.DSOO(i).X_RA
                Targets.DSOO(i).DC = Targets.DSOO(i).X_DC
                Targets.DSOO(i).PA = Camera.InitPA
            Next
            Targets.N_Obj = 0
            TargetRow = 0
            Main.CloseAll()
            Main.LoadPictures()
            LoadPictures()
            Refresh()
        End If
        ' The message and the closing of the form happen even when there were no targets to clear.
        PopUp.Launch("Session has been cleared", Me.Location.X + (Me.Size.Width / 2) - (PopUp.Size.Width / 2), Me.Location.Y + (Me.Size.Height / 2) - (PopUp.Size.Height / 2))
        Close()

    End Sub

    ''' <summary>
    ''' Imports the chosen XML target list, then reloads the pictures on both the main form and this
    ''' form.
    ''' </summary>
    Private Sub LoadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadToolStripMenuItem.Click
        OpenFileDialog1.Title = "Load Target List"
        OpenFileDialog1.InitialDirectory = Main.Folder_Targets
        OpenFileDialog1.Filter = "XML files|*.xml"
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Import(OpenFileDialog1.FileName)
            Main.LoadPictures()
            LoadPictures()
        End If
    End Sub
    Private Sub SaveToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem1.Click
        Dim FName As String
        Dim j As Integer

        If Targets.N_Obj > 0 Then
            ' The suggested file name is every target Id joined by spaces. Trim removes the
            ' trailing space.
            FName = ""
            For j = 0 To Targets.N_Obj - 1
                FName = FName & Targets.DSOO(j).Id & " "
            Next
            SaveFileDialog1.Title = "Save Target List"
            SaveFileDialog1.Filter = "XML files|*.xml"
            SaveFileDialog1.InitialDirectory = Main.Folder_Targets
            SaveFileDialog1.FileName = Trim(FName)
            If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                FName = SaveFileDialog1.FileName
                ' The .xml extension is removed before Export is called with the file name.
                If InStr(FName, ".xml") > 0 Then
                    FName = FName.Substring(0, Len(FName) - 4)
                End If
                Export(FName)
                PopUp.Launch("Target list has been saved", Me.Location.X + (Size.Width / 2) - (PopUp.Size.Width / 2), Me.Location.Y + (Size.Height / 2) - (PopUp.Size.Height / 2))
            End If
        Else
            PopUp.Launch("No targets in plan", Me.Location.X + (Size.Width / 2) - (PopUp.Size.Width / 2), Me.Location.Y + (Size.Height / 2) - (PopUp.Size.Height / 2))
        End If
    End Sub

    ''' <summary>
    ''' Does the same reset as the session clear, but uses this form's CloseAll and leaves the form
    ''' open.
    ''' </summary>
    Private Sub ClearToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearToolStripMenuItem1.Click
        Dim i As Integer
        If Targets.N_Obj > 0 Then
            For i = 0 To Targets.N_Obj - 1
                Targets.DSOO(i).RA = Targets.DSOO(i).X_RA
                Targets.DSOO(i).DC = Targets.DSOO(i).X_DC
                Targets.DSOO(i).PA = Camera.InitPA
            Next
            Targets.N_Obj = 0
            TargetRow = 0
            CloseAll()
            Main.LoadPictures()
            LoadPictures()
            PopUp.Launch("Target list has been cleared", Me.Location.X + (Size.Width / 2) - (PopUp.Size.Width / 2), Me.Location.Y + (Size.Height / 2) - (PopUp.Size.Height / 2))

        Else
            PopUp.Launch("No targets in plan", Me.Location.X + (Size.Width / 2) - (PopUp.Size.Width / 2), Me.Location.Y + (Size.Height / 2) - (PopUp.Size.Height / 2))
        End If
    End Sub

    ''' <summary>
    ''' When targets exist, recomputes exposures, adjusts them, reloads frame counts, then redraws
    ''' the graph and pictures, in that order.
    ''' </summary>
    Private Sub InitializeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InitializeToolStripMenuItem.Click
        If Targets.N_Obj > 0 Then
            InitializeExposures()
            AdjustExposures()
            LoadFrameCounts()
            DrawGraph()
            LoadPictures()
            PopUp.Launch("All targets have been initialized", Me.Location.X + (Size.Width / 2) - (PopUp.Size.Width / 2), Me.Location.Y + (Size.Height / 2) - (PopUp.Size.Height / 2))
        Else
            PopUp.Launch("No targets in plan", Me.Location.X + (Size.Width / 2) - (PopUp.Size.Width / 2), Me.Location.Y + (Size.Height / 2) - (PopUp.Size.Height / 2))
        End If
    End Sub

End Class
End Namespace
