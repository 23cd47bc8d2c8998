' Imports a CCD-Autopilot log that the user picks and uses it to set the form's per-binning
' download-time controls and overhead control. A file whose name contains "ccdap" is read as an
' updated activity report, and its values are copied straight from fixed-format lines. Any other
' file is parsed as a raw session log, where timestamped event lines open and close intervals for
' focusing, plate solving, guide star locates, guider starts, exposures and downloads. At each
' session end the totals and averages are shown in an OK/Cancel report, and OK copies the averaged
' download times and overhead percentage into the controls.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Namespace CCDNavigator
Partial Public Class Camera
    Inherits System.Windows.Forms.Form
#Region "Import a CCD-Autopilot log"
    ''' <summary>
    ''' Reads the file line by line in a single pass; the branch is chosen only by the chosen file
    ''' name.
    ''' </summary>
    Private Sub ImportCCDAP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GuiImport.Click
        ' Per-binning sums of download overhead (exposure) and frame counts (count), indexed by
        ' id; only slots 1 to 3 are reset at session start.
        Dim exposure(4), count(4) As Double
        Dim ccdap As Object = Nothing
        Dim ln As Object = Nothing
        Dim id As Integer = Nothing
        Dim startTime As Long = Nothing
        Dim startCount As Long = Nothing
        Dim exposureTime As Double = Nothing
        Dim startSums As Long = Nothing
        Dim overhead As Long = Nothing
        Dim slewTime As Long = Nothing
        Dim sumSlewTime As Long = Nothing
        Dim sumFlip As Long = Nothing
        Dim guidetime As Long = Nothing
        Dim guideDur As Long = Nothing
        Dim numguide As Long = Nothing
        Dim sumguide As Long = Nothing
        Dim focusTime As Long = Nothing
        Dim focusDur As Long = Nothing
        Dim numFocus As Long = Nothing
        Dim sumFocus As Long = Nothing
        Dim avgdl As Double = Nothing
        Dim avgguide As Double = Nothing
        Dim avgsgfocus As Double = Nothing
        Dim avgexposure As Double = Nothing
        Dim avgslew As Double = Nothing
        Dim numSolve As Long = Nothing
        Dim sumfsolve As Long = Nothing
        Dim startsolve As Long = Nothing
        Dim fsolvetime As Long = Nothing
        Dim avgfsolve As Double = Nothing
        Dim localnumguider As Long = Nothing
        Dim localstartguider As Long = Nothing
        Dim localexposetime As Long = Nothing
        Dim localsumexposetime As Long = Nothing
        Dim localavgexposetime As Double = Nothing
        Dim dloverhead As Long = Nothing
        Dim txt As Object = Nothing
        Dim startExposure, endExposure As String
        Dim frameStart As Long = Nothing
        Dim elapsed As Long = Nothing
        Dim home As Long = Nothing
        Dim endExp As Long
        Dim exptime As Boolean = Nothing
        Dim totalexptime As Long = Nothing
        Dim fso As Object
        Dim dur As Long = Nothing
        Dim avgDL1x1 As Long = Nothing
        Dim avgDL2x2 As Long = Nothing
        Dim avgDL3x3 As Long = Nothing
        Dim overheadpercent As Long = Nothing
        Dim avgframeoverhead As Long = Nothing
        Dim percentout As String
        Dim marker As String
        ' The file object and its stream are late bound, so calls such as readline and
        ' AtEndOfStream rely on Option Strict Off.
        fso = CreateObject("Scripting.FileSystemObject")
        OpenFileDialog2.InitialDirectory = Main.Folder_MyDocs 'Set the dialog to the default path.
        OpenFileDialog2.FileName = ""
        If OpenFileDialog2.ShowDialog = DialogResult.OK Then
            If InStr(OpenFileDialog2.FileName, "ccdap") > 0 Then 'an updated activity report
                ccdap = fso.OpenTextFile(OpenFileDialog2.FileName)
                Do While Not ccdap.AtEndOfStream
                    ln = ccdap.readline
                    marker = "Overhead Percentage: "
                    If InStr(ln, marker) > 0 Then 'get overhead percentage from file
                        ' The value is the text between the marker and the first "%", trimmed; for
                        ' "Overhead Percentage: 12.5%" it yields 12.5, stored back as text in
                        ' percentout.
                        percentout = CDbl(Trim(Mid(ln, InStr(ln, marker) + Len(marker), InStr(ln, "%") - (InStr(ln, marker) + Len(marker)))))
                        If CDbl(percentout) >= 0 Then
                            GuiOverhead.Value = CDec(percentout)
                        End If
                    End If
                    ' A match at position 1 means the line starts with this heading; the next
                    ' three lines are then read in fixed order as the 1x1, 2x2 and 3x3 times.
                    If InStr(ln, "Updated Activity Times") = 1 Then
                        ln = ccdap.readline
                        marker = "1x1 download time: "
                        ' A line without the marker is consumed but ignored, leaving that control
                        ' unchanged.
                        If InStr(ln, marker) > 0 Then 'get 1x1 download time from file
                            ' The marker is 19 characters, so offset 18 lands on its trailing
                            ' space, which Trim removes; "1x1 download time: 4.2 sec" gives 4.2.
                            percentout = CDbl(Trim(Mid(ln, InStr(ln, marker) + 18, InStr(ln, "sec") - InStr(ln, marker) - 18)))
                            If CDbl(percentout) > 0 Then
                                Gui1x1Ohd.Value = CDec(percentout)
                            End If
                        End If
                        ln = ccdap.readline
                        marker = "2x2 download time: "
                        If InStr(ln, marker) > 0 Then 'get 2x2 download time from file
                            percentout = CDbl(Trim(Mid(ln, InStr(ln, marker) + 18, InStr(ln, "sec") - InStr(ln, marker) - 18)))
                            If CDbl(percentout) > 0 Then
                                Gui2x2Ohd.Value = CDec(percentout)
                            End If
                        End If
                        ln = ccdap.readline
                        marker = "3x3 download time: "
                        If InStr(ln, marker) > 0 Then 'get 3x3 download time from file
                            percentout = CDbl(Trim(Mid(ln, InStr(ln, marker) + 18, InStr(ln, "sec") - InStr(ln, marker) - 18)))
                            If CDbl(percentout) > 0 Then
                                Gui3x3Ohd.Value = CDec(percentout)
                            End If
                        End If
                        ' Reading stops after the heading block, so only overhead lines that
                        ' appear before it are applied.
                        ccdap.close()
                        Exit Sub
                    End If
                Loop
                ccdap.close()
                ' Reached only when no line starts with the heading, although an overhead
                ' percentage found earlier has already been applied; the popup is centred on this
                ' form.
                PopUp.Launch("No updated activity report", Me.Location.X + Me.Size.Width / 2 - PopUp.Size.Width / 2, Me.Location.Y + Me.Size.Height / 2 - PopUp.Size.Height / 2)
            Else 'a raw report
                ccdap = fso.OpenTextFile(OpenFileDialog2.FileName)
                Do While Not ccdap.AtEndOfStream
                    ln = ccdap.readline
                    If InStr(ln, "Starting session") > 0 Then
                        ' Every accumulator is cleared at each session start, so each session in a
                        ' multi-session log gets its own report, and home anchors that session's
                        ' elapsed time.
                        startCount = 0 : startTime = 0 : slewTime = 0 : sumSlewTime = 0 : sumFlip = 0
                        numSolve = 0 : sumfsolve = 0 : startSums = 0 : totalexptime = 0
                        dloverhead = 0 : overhead = 0 : numFocus = 0 : sumFocus = 0
                        numguide = 0 : sumguide = 0 : localnumguider = 0 : localsumexposetime = 0
                        exposure(1) = 0 : count(1) = 0 : exposure(2) = 0 : count(2) = 0 : exposure(3) = 0 : count(3) = 0
                        home = GetTime(ln)
                    End If
                    If InStr(ln, "Target ") > 0 Then startCount = startCount + 1
                    If InStr(ln, "Selecting FocusStar") > 0 Then focusTime = GetTime(ln)
                    If InStr(ln, "Focused @ ") > 0 Then
                        focusDur = GetTime(ln) - focusTime
                        ' A negative difference gets 86400 added, which is one day in the seconds
                        ' the report uses, so an interval that crosses midnight stays positive;
                        ' intervals are assumed shorter than a day.
                        If focusDur < 0 Then focusDur = focusDur + 86400
                        sumFocus = sumFocus + focusDur
                        numFocus = numFocus + 1
                    End If
                    If InStr(ln, "Taking AccuSync image") > 0 Then startsolve = GetTime(ln)
                    ' Failed solves close the interval too, so they count toward the solve total
                    ' and average.
                    If InStr(ln, "Accusync image solved ") > 0 Or InStr(ln, "Plate solving failed") > 0 Then
                        fsolvetime = GetTime(ln) - startsolve
                        If fsolvetime < 0 Then fsolvetime = fsolvetime + 86400
                        sumfsolve = sumfsolve + fsolvetime
                        numSolve = numSolve + 1
                    End If
                    ' slewTime counts slews rather than timing them; the slew time itself is
                    ' derived later as a remainder.
                    If InStr(ln, "Slewing to ") > 0 Then slewTime = slewTime + 1
                    If InStr(ln, "Executing meridian flip") > 0 Then sumFlip = sumFlip + 1
                    ' The exptime flag arms the guide-star locate timer so that only the first
                    ' "Star @ (" line after this one closes the interval.
                    If (InStr(ln, "Taking guider images")) > 0 Then
                        guidetime = GetTime(ln)
                        exptime = True
                    End If
                    If (InStr(ln, ("Star @ ("))) > 0 Then
                        If exptime = True Then
                            guideDur = GetTime(ln) - guidetime
                            If guideDur < 0 Then guideDur = guideDur + 86400
                            sumguide = sumguide + guideDur
                            numguide = numguide + 1
                            exptime = False
                        End If
                        ' Both star and guider lines restart the guider clock that the next
                        ' "Exposing " line measures against.
                        localstartguider = GetTime(ln)
                    End If
                    If (InStr(ln, ("Guider ("))) > 0 Then localstartguider = GetTime(ln)
                    If (InStr(ln, "Exposing ")) > 0 Then
                        ' The guider start time is the gap from the latest guider event to the
                        ' start of the exposure.
                        localexposetime = GetTime(ln) - localstartguider
                        If localexposetime < 0 Then localexposetime = localexposetime + 86400
                        localsumexposetime = localsumexposetime + localexposetime
                        localnumguider = localnumguider + 1
                        If (InStr(ln, "1x1")) > 0 Then
                            startExposure = InStr(ln, "1x1")
                            endExposure = InStr(ln, "sec")
                            ' For "Exposing 1x1 300 sec" with "1x1" at p, "sec" sits at p+8, so
                            ' Mid takes 3 characters from p+4 and gives 300 whole seconds.
                            exposureTime = CInt(Trim(Mid(ln, startExposure + 4, endExposure - startExposure - 5)))
                            id = 1
                        End If
                        If (InStr(ln, "2x2")) > 0 Then
                            startExposure = InStr(ln, "2x2")
                            endExposure = InStr(ln, "sec")
                            exposureTime = CInt(Trim(Mid(ln, startExposure + 4, endExposure - startExposure - 5)))
                            id = 2
                        End If
                        ' If a line has several binning tokens, the last check wins; id selects
                        ' the slot in exposure and count.
                        If (InStr(ln, "3x3")) > 0 Then
                            startExposure = InStr(ln, "3x3")
                            endExposure = InStr(ln, "sec")
                            exposureTime = CInt(Trim(Mid(ln, startExposure + 4, endExposure - startExposure - 5)))
                            id = 3
                        End If
                        ' The exposing line's time is the start of the frame, used when the frame
                        ' is saved.
                        frameStart = GetTime(ln)
                    End If
                    If (InStr(ln, "Saving light frame ")) > 0 Then
                        totalexptime = totalexptime + exposureTime
                        startSums = startSums + 1
                        endExp = GetTime(ln)
                        ' The time from exposing to saving, minus the exposure length, is the
                        ' download overhead; exposing at 1000, saving at 1325 with 300 s gives 25
                        ' s.
                        dur = GetTime(ln) - frameStart
                        If dur < 0 Then dur = dur + 86400
                        overhead = overhead + (dur - exposureTime)
                        dloverhead = dloverhead + 1
                        exposure(id) = exposure(id) + (dur - exposureTime)
                        count(id) = count(id) + 1
                        ' The elapsed time since session start is refreshed at every saved frame,
                        ' so the session length ends at the last frame saved.
                        elapsed = GetTime(ln) - home
                        If elapsed < 0 Then elapsed = elapsed + 86400
                        startTime = elapsed
                        ' Slew time is whatever elapsed time the measured categories leave over:
                        ' 4000 elapsed minus 3000 exposure, 200 download, 100 guider, 300 focus,
                        ' 150 solve and 50 locate leaves 200.
                        sumSlewTime = startTime - totalexptime - overhead - localsumexposetime - sumFocus - sumfsolve - sumguide
                        ' startSums has just been incremented, so the divisor is at least 1.
                        avgframeoverhead = (sumSlewTime + sumfsolve + sumFocus + sumguide + localsumexposetime) / startSums
                    End If
                    marker = "Overhead "
                    ' Any line containing "Overhead " is parsed up to its first "%", so the last
                    ' such line before the session end sets the reported percentage.
                    If (InStr(ln, marker)) > 0 Then
                        percentout = CDbl(Trim(Mid(ln, InStr(ln, marker) + Len(marker), InStr(ln, "%") - (InStr(ln, marker) + Len(marker)))))
                        If CDbl(percentout) >= 0 Then overheadpercent = CLng(percentout)
                    End If
                    If InStr(ln, "Session complete") > 0 Or InStr(ln, "Session aborted") > 0 Then 'report the session times
                        ' The averages are Long, so they are rounded to whole seconds; 23.6
                        ' becomes 24.
                        If count(1) > 0 Then avgDL1x1 = exposure(1) / count(1)
                        If count(2) > 0 Then avgDL2x2 = exposure(2) / count(2)
                        If count(3) > 0 Then avgDL3x3 = exposure(3) / count(3)
                        ' Each average falls back to its sum when the count is 0 or 1; for one
                        ' event the sum is the average.
                        localavgexposetime = localsumexposetime
                        If localnumguider > 1 Then localavgexposetime = localsumexposetime / localnumguider
                        avgslew = sumSlewTime
                        If slewTime > 1 Then avgslew = sumSlewTime / slewTime
                        avgsgfocus = sumFocus
                        If numFocus > 1 Then avgsgfocus = sumFocus / numFocus
                        avgguide = sumguide
                        If numguide > 1 Then avgguide = sumguide / numguide
                        avgfsolve = sumfsolve
                        If numSolve > 1 Then avgfsolve = sumfsolve / numSolve
                        avgguide = sumguide
                        If numguide > 1 Then avgguide = sumguide / numguide
                        avgdl = overhead
                        If dloverhead > 1 Then avgdl = overhead / dloverhead
                        avgexposure = totalexptime
                        If startSums > 1 Then avgexposure = totalexptime / startSums
                        txt = ""
                        ' Only the word changes between one target and several; the minutes are
                        ' the session's elapsed time.
                        If startCount > 1 Then
                            txt += FormatNumber(startCount, 0) + " targets " + " " + FormatNumber(startTime / 60, 1) + " mins" + vbCrLf
                        Else
                            txt += FormatNumber(startCount, 0) + " target " + " " + FormatNumber(startTime / 60, 1) + " mins" + vbCrLf
                        End If
                        txt += vbCrLf
                        ' Each line shows a count, its total minutes, the average seconds and the
                        ' share of the elapsed session time, with 0% when no frame was saved.
                        txt += FormatNumber(slewTime, 0) + " slews " + "(" + FormatNumber(sumFlip, 0) + IIf(sumFlip = 1, " flip) ", " flips) ") + FormatNumber(sumSlewTime / 60, 1) + " mins " + "(" + FormatNumber(avgslew, 1) + " secs/slew) " + FormatNumber(IIf(startTime > 0, 100 * sumSlewTime / startTime, 0), 1) + "%" + vbCrLf
                        txt += FormatNumber(numSolve, 0) + " plate solves " + " " + FormatNumber(sumfsolve / 60, 1) + " mins " + "(" + FormatNumber(avgfsolve, 1) + " secs/solve) " + FormatNumber(IIf(startTime > 0, 100 * sumfsolve / startTime, 0), 1) + "%" + vbCrLf
                        txt += FormatNumber(numFocus, 0) + " focus runs " + " " + FormatNumber(sumFocus / 60, 1) + " mins " + "(" + FormatNumber(avgsgfocus, 1) + " secs/focus) " + FormatNumber(IIf(startTime > 0, 100 * sumFocus / startTime, 0), 1) + "%" + vbCrLf
                        txt += vbCrLf
                        txt += FormatNumber(numguide, 0) + " guide star locates " + FormatNumber(sumguide / 60, 1) + " mins " + "(" + FormatNumber(avgguide, 1) + " secs/locate) " + FormatNumber(IIf(startTime > 0, 100 * sumguide / startTime, 0), 1) + "%" + vbCrLf
                        txt += FormatNumber(localnumguider, 0) + " guider starts " + " " + FormatNumber(localsumexposetime / 60, 1) + " mins " + "(" + FormatNumber(localavgexposetime, 1) + " secs/start) " + FormatNumber(IIf(startTime > 0, 100 * localsumexposetime / startTime, 0), 1) + "%" + vbCrLf
                        ' The frame line shows its average in minutes per frame rather than
                        ' seconds.
                        txt += FormatNumber(startSums, 0) + " frames " + " " + FormatNumber(totalexptime / 60, 1) + " mins " + "(" + FormatNumber(avgexposure / 60, 1) + " mins/frame) " + FormatNumber(IIf(startTime > 0, 100 * totalexptime / startTime, 0), 1) + "%" + vbCrLf
                        txt += FormatNumber(dloverhead, 0) + " downloads " + " " + FormatNumber(overhead / 60, 0) + " mins " + "(" + FormatNumber(avgdl, 1) + " secs/download) " + FormatNumber(IIf(startTime > 0, 100 * overhead / startTime, 0), 1) + "%" + vbCrLf
                        txt += vbCrLf
                        If avgDL1x1 > 0 Then
                            txt += "1x1 download time " + FormatNumber(avgDL1x1, 1) + " secs" + vbCrLf
                        End If
                        If avgDL2x2 > 0 Then
                            txt += "2x2 download time " + FormatNumber(avgDL2x2, 1) + " secs" + vbCrLf
                        End If
                        If avgDL3x3 > 0 Then
                            txt += "3x3 download time " + FormatNumber(avgDL3x3, 1) + " secs" + vbCrLf
                        End If
                        txt += vbCrLf
                        txt += "Overhead " + FormatNumber(overheadpercent, 1) + "%" + vbCrLf
                        ' Cancel closes the file and leaves with the controls unchanged; OK
                        ' applies the values and resumes reading, so a later session triggers
                        ' another report.
                        If MsgBox(txt, vbOKCancel, "Session Analysis Report") <> MsgBoxResult.Ok Then ccdap.close() : Exit Sub
                        ' Only positive values are applied, so an unused binning keeps its current
                        ' control value.
                        If avgDL1x1 > 0 Then
                            Gui1x1Ohd.Value = avgDL1x1
                        End If
                        If avgDL2x2 > 0 Then
                            Gui2x2Ohd.Value = avgDL2x2
                        End If
                        If avgDL3x3 > 0 Then
                            Gui3x3Ohd.Value = avgDL3x3
                        End If
                        If overheadpercent > 0 Then
                            GuiOverhead.Value = overheadpercent
                        End If
                    End If
                Loop
                ' Reached after the whole raw log has been read, whether or not any session end
                ' was found.
                ccdap.close()
            End If
        End If
    End Sub
#End Region
End Class
End Namespace
