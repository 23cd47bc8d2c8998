' Builds the night's imaging session plan from the target catalog and turns it into the exposure
' sets of the session. Create_Plan first lays checked targets end to end from the plan start, in
' Target_List order. It stores each target's start and duration in days and resets frame counts
' when a target no longer fits its availability window, repeating that pass until no start time
' changes. Targets outside the plan get allocations sized to their whole window, and their check
' state moves between Unchecked and Indeterminate depending on whether the plan end falls inside
' that window. It then writes the session start date and time, fills S_Target with Shuffle or
' Staircase filter sequences, and updates Plan_Saved, Plan_Duration, Plan_Remaining and
' Plan_Names, all shared form-level state indexed through Target_List.
Imports RestoreState
Imports System.IO.Ports
Imports System.Runtime.InteropServices
Imports ChartFX.Lite

Namespace WindowsApplication1
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "planning subs"
    ''' <summary>
    ''' Times here are day fractions, with seconds divided by 86400, so t, Catalog_Start,
    ''' Catalog_Duration, Catalog_From and Catalog_Until can be added and compared directly. Every
    ''' catalog array is read through Target_List(i), so the order of Target_List is the order in
    ''' which checked targets are laid out.
    ''' </summary>
    Sub Create_Plan()

        ' Captured before Session.N_S_Targets is reset further down, so the final comparison can
        ' tell whether the number of exported targets changed and clear Plan_Saved.
        Dim Old_Value As Object : Old_Value = Session.N_S_Targets

        ' The working variables are declared As Object, so the arithmetic and comparisons below
        ' are resolved at run time; counts such as nrgb and nlum hold the Double results of
        ' Math.Round and Math.Floor.
        Dim New_Value As Object
        Dim lum As Object
        Dim red As Object
        Dim green As Object
        Dim blue As Object
        Dim halpha As Object
        Dim r1 As Object, r2 As Object
        Dim g1 As Object, g2 As Object
        Dim b1 As Object, b2 As Object
        Dim h1 As Object, h2 As Object
        Dim nrgb As Object
        Dim nlum As Object
        Dim i As Object
        Dim t As Object
        Dim L As Object
        Dim n As Object
        Dim nset As Object
        Dim finish As Object
        Dim transit As Object
        Dim d As Date

        ' Starts True so the first pass always runs.
        New_Value = True

        ' Each pass lays out checked targets from the plan start. A pass that finds any checked
        ' target whose stored start differs sets New_Value again, so the layout is redone until a
        ' pass leaves every start unchanged. Dropping a target in one pass shifts all later
        ' starts, which forces the next pass.
        While New_Value = True

            New_Value = False

            ' set start time

            If Plan_Override = CheckState.Checked Then Plan_Start = Plan_Override_Time Else Plan_Start = Dark_Start
            ' t is the running cursor in days. It begins at the override time or at Dark_Start and
            ' moves forward by each checked target's duration.
            t = Plan_Start

            For i = 0 To Target_Count - 1

                ' Only Checked targets are laid out here; Unchecked and Indeterminate ones are
                ' handled by the two loops after this one.
                If Catalog_Checked(Target_List(i)) = CheckState.Checked Then

                    ' start time has changed since the plan was made
                    If Not t = Catalog_Start(Target_List(i)) Then

                        ' Any moved start makes the stored plan stale.
                        Plan_Saved = False

                        ' drop targets that are not available at the new start time

                        If t < Catalog_From(Target_List(i)) Or t >= Catalog_Until(Target_List(i)) Then
                            ' Indeterminate marks a target as not available for the plan. It is
                            ' still timed in this pass, because its check state was read before
                            ' the change, and it is skipped from the next pass on.
                            Catalog_Checked(Target_List(i)) = CheckState.Indeterminate
                            MsgBox(Catalog_ID(Target_List(i)) + " is not available at the required time." + vbCrLf + vbCrLf + "It has been removed from the session plan.")
                        End If

                        ' reinitialize frame counts if the allocation runs past availability

                        If (t + (1 + (Catalog_Overhead(Target_List(i)) / 100)) * (Catalog_N_Cycles(Target_List(i)) * (Catalog_LRGBH(Target_List(i), 0) * (Catalog_L_Secs(Target_List(i)) + Catalog_Dnld(Target_List(i), Catalog_L_Bin(Target_List(i)) - 1)) + Catalog_LRGBH(Target_List(i), 1) * (Catalog_R_Secs(Target_List(i)) + Catalog_Dnld(Target_List(i), Catalog_RGB_Bin(Target_List(i)) - 1)) + Catalog_LRGBH(Target_List(i), 2) * (Catalog_G_Secs(Target_List(i)) + Catalog_Dnld(Target_List(i), Catalog_RGB_Bin(Target_List(i)) - 1)) + Catalog_LRGBH(Target_List(i), 3) * (Catalog_B_Secs(Target_List(i)) + Catalog_Dnld(Target_List(i), Catalog_RGB_Bin(Target_List(i)) - 1)) + Catalog_LRGBH(Target_List(i), 4) * (Catalog_H_Secs(Target_List(i)) + Catalog_Dnld(Target_List(i), Catalog_H_Bin(Target_List(i)) - 1))) / 86400)) > Catalog_Until(Target_List(i)) Then
                            ' Reached when the end time, t + (1 + overhead/100) × cycles × Σ count
                            ' × (exposure + download for that filter's bin) / 86400, passes
                            ' Catalog_Until. Catalog_Dnld is indexed by bin minus one, so bins are
                            ' 1-based. With Zero_Alloc checked the counts are cleared and one
                            ' cycle is kept.
                            If Catalog_Zero_Alloc(Target_List(i)) = CheckState.Checked Then
                                Catalog_LRGBH(Target_List(i), 0) = 0
                                Catalog_LRGBH(Target_List(i), 1) = 0
                                Catalog_LRGBH(Target_List(i), 2) = 0
                                Catalog_LRGBH(Target_List(i), 3) = 0
                                Catalog_LRGBH(Target_List(i), 4) = 0
                                Catalog_N_Cycles(Target_List(i)) = 1
                            Else
                                ' Shuffle keeps one frame each of L, R, G and B per cycle and no H
                                ' frames, and fits as many whole cycles as the remaining window
                                ' allows.
                                If Catalog_Sequence_Type(Target_List(i)) = "Shuffle" Then
                                    Catalog_LRGBH(Target_List(i), 0) = 1
                                    Catalog_LRGBH(Target_List(i), 1) = 1
                                    Catalog_LRGBH(Target_List(i), 2) = 1
                                    Catalog_LRGBH(Target_List(i), 3) = 1
                                    Catalog_LRGBH(Target_List(i), 4) = 0
                                    ' Usable time is (Until − t) scaled by (1 − overhead/100).
                                    ' Example: 0.1 day left is 8640 s, and 10% overhead leaves
                                    ' 7776 s. A cycle of L at 60 s plus R, G and B at 60 s each,
                                    ' with 10 s downloads, takes 70 + 180 + 30 = 280 s, so
                                    ' Floor(7776 / 280) = 27 cycles.
                                    Catalog_N_Cycles(Target_List(i)) = Math.Floor((Catalog_Until(Target_List(i)) - t) * (1 - (Catalog_Overhead(Target_List(i)) / 100)) / ((Catalog_L_Secs(Target_List(i)) + Catalog_Dnld(Target_List(i), Catalog_L_Bin(Target_List(i)) - 1) + Catalog_R_Secs(Target_List(i)) + Catalog_G_Secs(Target_List(i)) + Catalog_B_Secs(Target_List(i)) + 3 * Catalog_Dnld(Target_List(i), Catalog_RGB_Bin(Target_List(i)) - 1)) / 86400))
                                Else
                                    ' Other sequence types get a single cycle. Half of the usable
                                    ' time goes to R, G and B frames in equal numbers, and what is
                                    ' left goes to L. Math.Round rounds halves to even by default.
                                    nrgb = Math.Round((Catalog_Until(Target_List(i)) - t) * (1 - (Catalog_Overhead(Target_List(i)) / 100)) / 2 / ((Catalog_R_Secs(Target_List(i)) + Catalog_G_Secs(Target_List(i)) + Catalog_B_Secs(Target_List(i)) + 3 * Catalog_Dnld(Target_List(i), Catalog_RGB_Bin(Target_List(i)) - 1)) / 86400))
                                    ' Example with 7776 usable seconds, an RGB triple of 210 s and
                                    ' an L frame of 70 s: nrgb = Round(3888 / 210) = Round(18.51)
                                    ' = 19, and nlum = Floor((7776 − 19 × 210) / 70) =
                                    ' Floor(54.09) = 54.
                                    nlum = Math.Floor(((Catalog_Until(Target_List(i)) - t) * (1 - (Catalog_Overhead(Target_List(i)) / 100)) - nrgb * (Catalog_R_Secs(Target_List(i)) + Catalog_G_Secs(Target_List(i)) + Catalog_B_Secs(Target_List(i)) + 3 * Catalog_Dnld(Target_List(i), Catalog_RGB_Bin(Target_List(i)) - 1)) / 86400) / ((Catalog_L_Secs(Target_List(i)) + Catalog_Dnld(Target_List(i), Catalog_L_Bin(Target_List(i)) - 1)) / 86400))
                                    Catalog_LRGBH(Target_List(i), 0) = nlum
                                    Catalog_LRGBH(Target_List(i), 1) = nrgb
                                    Catalog_LRGBH(Target_List(i), 2) = nrgb
                                    Catalog_LRGBH(Target_List(i), 3) = nrgb
                                    Catalog_LRGBH(Target_List(i), 4) = 0
                                    Catalog_N_Cycles(Target_List(i)) = 1
                                End If
                            End If
                            ' The notice is suppressed when i equals Target; the counts are reset
                            ' either way.
                            If Not i = Target Then MsgBox(Catalog_ID(Target_List(i)) + " frame count has been reinitialized." + vbCrLf + vbCrLf + "The allocation exceeded its availablity.")
                        End If

                        ' Forces another pass, because the new start and possibly new counts
                        ' change where later targets begin.
                        New_Value = True

                    End If

                    ' set start time and duration

                    Catalog_Start(Target_List(i)) = t
                    ' Duration in seconds is each filter's frame count times its exposure plus the
                    ' download time for that filter's bin, summed over L, R, G, B and H.
                    L = (Catalog_L_Secs(Target_List(i)) + Catalog_Dnld(Target_List(i), Catalog_L_Bin(Target_List(i)) - 1)) * Catalog_LRGBH(Target_List(i), 0)
                    L = L + (Catalog_R_Secs(Target_List(i)) + Catalog_Dnld(Target_List(i), Catalog_RGB_Bin(Target_List(i)) - 1)) * Catalog_LRGBH(Target_List(i), 1)
                    L = L + (Catalog_G_Secs(Target_List(i)) + Catalog_Dnld(Target_List(i), Catalog_RGB_Bin(Target_List(i)) - 1)) * Catalog_LRGBH(Target_List(i), 2)
                    L = L + (Catalog_B_Secs(Target_List(i)) + Catalog_Dnld(Target_List(i), Catalog_RGB_Bin(Target_List(i)) - 1)) * Catalog_LRGBH(Target_List(i), 3)
                    L = L + (Catalog_H_Secs(Target_List(i)) + Catalog_Dnld(Target_List(i), Catalog_H_Bin(Target_List(i)) - 1)) * Catalog_LRGBH(Target_List(i), 4)
                    ' Example: 10 L frames at 60 + 10 s give 700 s, and 5 each of R, G and B at 60
                    ' + 5 s give 975 s, for 1675 s in total. With 2 cycles and 10% overhead that
                    ' is 1675 × 2 × 1.1 = 3685 s.
                    L = L * Catalog_N_Cycles(Target_List(i)) * (1 + Catalog_Overhead(Target_List(i)) / 100)
                    ' Converts seconds to days, so 3685 s becomes about 0.0427 day and t can be
                    ' advanced directly.
                    L = L / 86400
                    t = t + L
                    ' The same day value is stored as the target's slot length, so Catalog_Start
                    ' plus Catalog_Duration equals the next checked target's start.
                    Catalog_Duration(Target_List(i)) = L
                End If

            Next

            ' targets outside the plan get their whole availability window

            For i = 0 To Target_Count - 1
                ' Covers both Unchecked and Indeterminate targets. At this point t holds the end
                ' of the checked plan.
                If Not Catalog_Checked(Target_List(i)) = CheckState.Checked Then
                    ' A target whose window does not contain the plan end becomes Indeterminate.
                    If t < Catalog_From(Target_List(i)) Or t >= Catalog_Until(Target_List(i)) Then Catalog_Checked(Target_List(i)) = CheckState.Indeterminate
                    ' Targets outside the plan get their full availability window as start and
                    ' duration. Their counts are recomputed on every pass to fill that window,
                    ' using the same Zero_Alloc, Shuffle and split rules as above with
                    ' Catalog_Duration in place of the remaining time.
                    Catalog_Start(Target_List(i)) = Catalog_From(Target_List(i))
                    Catalog_Duration(Target_List(i)) = Catalog_Until(Target_List(i)) - Catalog_From(Target_List(i))
                    If Catalog_Zero_Alloc(Target_List(i)) = CheckState.Checked Then
                        Catalog_LRGBH(Target_List(i), 0) = 0
                        Catalog_LRGBH(Target_List(i), 1) = 0
                        Catalog_LRGBH(Target_List(i), 2) = 0
                        Catalog_LRGBH(Target_List(i), 3) = 0
                        Catalog_LRGBH(Target_List(i), 4) = 0
                        Catalog_N_Cycles(Target_List(i)) = 1
                    Else
                        If Catalog_Sequence_Type(Target_List(i)) = "Shuffle" Then
                            Catalog_LRGBH(Target_List(i), 0) = 1
                            Catalog_LRGBH(Target_List(i), 1) = 1
                            Catalog_LRGBH(Target_List(i), 2) = 1
                            Catalog_LRGBH(Target_List(i), 3) = 1
                            Catalog_LRGBH(Target_List(i), 4) = 0
                            ' Same cycle count rule as for a checked target, but over the whole
                            ' window; a 0.1 day window with the 280 s cycle again gives 27 cycles.
                            Catalog_N_Cycles(Target_List(i)) = Math.Floor(Catalog_Duration(Target_List(i)) * (1 - (Catalog_Overhead(Target_List(i)) / 100)) / ((Catalog_L_Secs(Target_List(i)) + Catalog_Dnld(Target_List(i), Catalog_L_Bin(Target_List(i)) - 1) + Catalog_R_Secs(Target_List(i)) + Catalog_G_Secs(Target_List(i)) + Catalog_B_Secs(Target_List(i)) + 3 * Catalog_Dnld(Target_List(i), Catalog_RGB_Bin(Target_List(i)) - 1)) / 86400))
                        Else
                            nrgb = Math.Round(Catalog_Duration(Target_List(i)) * (1 - (Catalog_Overhead(Target_List(i)) / 100)) / 2 / ((Catalog_R_Secs(Target_List(i)) + Catalog_G_Secs(Target_List(i)) + Catalog_B_Secs(Target_List(i)) + 3 * Catalog_Dnld(Target_List(i), Catalog_RGB_Bin(Target_List(i)) - 1)) / 86400))
                            nlum = Math.Floor((Catalog_Duration(Target_List(i)) * (1 - (Catalog_Overhead(Target_List(i)) / 100)) - nrgb * (Catalog_R_Secs(Target_List(i)) + Catalog_G_Secs(Target_List(i)) + Catalog_B_Secs(Target_List(i)) + 3 * Catalog_Dnld(Target_List(i), Catalog_RGB_Bin(Target_List(i)) - 1)) / 86400) / ((Catalog_L_Secs(Target_List(i)) + Catalog_Dnld(Target_List(i), Catalog_L_Bin(Target_List(i)) - 1)) / 86400))
                            Catalog_LRGBH(Target_List(i), 0) = nlum
                            Catalog_LRGBH(Target_List(i), 1) = nrgb
                            Catalog_LRGBH(Target_List(i), 2) = nrgb
                            Catalog_LRGBH(Target_List(i), 3) = nrgb
                            Catalog_LRGBH(Target_List(i), 4) = 0
                            Catalog_N_Cycles(Target_List(i)) = 1
                        End If
                    End If
                End If
            Next

            ' N/A targets that are available at the plan end become unchecked again

            For i = 0 To Target_Count - 1
                ' Runs after the previous loop, so a target marked Indeterminate there is tested
                ' again here against the same t.
                If Catalog_Checked(Target_List(i)) = CheckState.Indeterminate Then
                    ' This test is the exact complement of the one that sets Indeterminate, so a
                    ' target whose window contains the plan end goes back to Unchecked and gets
                    ' its window-sized allocation again.
                    If t >= Catalog_From(Target_List(i)) And t < Catalog_Until(Target_List(i)) Then
                        Catalog_Checked(Target_List(i)) = CheckState.Unchecked
                        Catalog_Start(Target_List(i)) = Catalog_From(Target_List(i))
                        Catalog_Duration(Target_List(i)) = Catalog_Until(Target_List(i)) - Catalog_From(Target_List(i))
                        If Catalog_Zero_Alloc(Target_List(i)) = CheckState.Checked Then
                            Catalog_LRGBH(Target_List(i), 0) = 0
                            Catalog_LRGBH(Target_List(i), 1) = 0
                            Catalog_LRGBH(Target_List(i), 2) = 0
                            Catalog_LRGBH(Target_List(i), 3) = 0
                            Catalog_LRGBH(Target_List(i), 4) = 0
                            Catalog_N_Cycles(Target_List(i)) = 1
                        Else
                            If Catalog_Sequence_Type(Target_List(i)) = "Shuffle" Then
                                Catalog_LRGBH(Target_List(i), 0) = 1
                                Catalog_LRGBH(Target_List(i), 1) = 1
                                Catalog_LRGBH(Target_List(i), 2) = 1
                                Catalog_LRGBH(Target_List(i), 3) = 1
                                Catalog_LRGBH(Target_List(i), 4) = 0
                                Catalog_N_Cycles(Target_List(i)) = Math.Floor(Catalog_Duration(Target_List(i)) * (1 - (Catalog_Overhead(Target_List(i)) / 100)) / ((Catalog_L_Secs(Target_List(i)) + Catalog_Dnld(Target_List(i), Catalog_L_Bin(Target_List(i)) - 1) + Catalog_R_Secs(Target_List(i)) + Catalog_G_Secs(Target_List(i)) + Catalog_B_Secs(Target_List(i)) + 3 * Catalog_Dnld(Target_List(i), Catalog_RGB_Bin(Target_List(i)) - 1)) / 86400))
                            Else
                                nrgb = Math.Round(Catalog_Duration(Target_List(i)) * (1 - (Catalog_Overhead(Target_List(i)) / 100)) / 2 / ((Catalog_R_Secs(Target_List(i)) + Catalog_G_Secs(Target_List(i)) + Catalog_B_Secs(Target_List(i)) + 3 * Catalog_Dnld(Target_List(i), Catalog_RGB_Bin(Target_List(i)) - 1)) / 86400))
                                nlum = Math.Floor((Catalog_Duration(Target_List(i)) * (1 - (Catalog_Overhead(Target_List(i)) / 100)) - nrgb * (Catalog_R_Secs(Target_List(i)) + Catalog_G_Secs(Target_List(i)) + Catalog_B_Secs(Target_List(i)) + 3 * Catalog_Dnld(Target_List(i), Catalog_RGB_Bin(Target_List(i)) - 1)) / 86400) / ((Catalog_L_Secs(Target_List(i)) + Catalog_Dnld(Target_List(i), Catalog_L_Bin(Target_List(i)) - 1)) / 86400))
                                Catalog_LRGBH(Target_List(i), 0) = nlum
                                Catalog_LRGBH(Target_List(i), 1) = nrgb
                                Catalog_LRGBH(Target_List(i), 2) = nrgb
                                Catalog_LRGBH(Target_List(i), 3) = nrgb
                                Catalog_LRGBH(Target_List(i), 4) = 0
                                Catalog_N_Cycles(Target_List(i)) = 1
                            End If
                        End If
                    End If
                End If
            Next

            ' After the final pass, in which no start changed, Plan_End agrees with the stored
            ' starts and durations of the checked targets.
            Plan_End = t

        End While

        ' reset session start date and time

        d = Session_Date
        ' Shifts Plan_Start by the site time zone plus DST offset, which are given in hours and
        ' divided by 24 to get days. The result is the time of day written to the session record.
        L = Plan_Start - ((Site_TimeZone + DST) / 24)
        ' A negative result wraps to the previous day. For example, a start of 0.05 day with a +3
        ' h offset gives 0.05 − 0.125 = −0.075, so L becomes 0.925 and the date moves back one
        ' day.
        If L < 0 Then
            L = L + 1.0
            d = DateAdd("d", -1, d)
        End If
        ' A result above one day wraps forward in the same way; exactly 1.0 is left as is.
        If L > 1.0 Then
            L = L - 1.0
            d = DateAdd("d", 1, d)
        End If
        ' Both fields are written as strings; the time is formatted by Format_HM with ":00"
        ' seconds appended.
        Session.StartDate = CType(d, String)
        Session.StartTime = Format_HM(L) + ":00"

        ' Export starts over: the count and t are reset, and n indexes the next free S_Target
        ' slot.
        Session.N_S_Targets = 0
        t = Plan_Start
        n = 0
        For i = 0 To Target_Count - 1

            If Catalog_Checked(Target_List(i)) = CheckState.Checked Then

                ' These fields are shared by both sequence types and are written before the type
                ' is tested. A checked target that is neither Shuffle nor Staircase has them
                ' written into slot n but is not counted, so the next target reuses that slot.
                S_Target(n).ID = CType(Catalog_ID(Target_List(i)), String)
                S_Target(n).RA = CType(Catalog_RA(Target_List(i)), Double)
                S_Target(n).DC = CType(Catalog_DC(Target_List(i)), Double)

                S_Target(n).Start = CType(Catalog_Start(Target_List(i)), Double)

                S_Target(n).Guidestar_Name = CType(Catalog_GuideStar_Name(Target_List(i)), String)
                S_Target(n).Guidestar_Mag = CType(Catalog_Guidestar_Mag(Target_List(i)), Double)
                S_Target(n).Guidestar_Class = CType(Catalog_Guidestar_Class(Target_List(i)), String)

                S_Target(n).Angle = CType(Catalog_Angle(Target_List(i)), Double)

                ' Repeat carries the cycle count; N_Sets is filled in by whichever sequence branch
                ' runs.
                S_Target(n).Repeat = CType(Catalog_N_Cycles(Target_List(i)), Integer)
                S_Target(n).N_Sets = 0

                ' Shuffle writes one set per filter with a non-zero count, in the order L, R, G,
                ' B, H, so nset ends between 0 and 5.
                If Catalog_Sequence_Type(Target_List(i)) = "Shuffle" Then

                    lum = Catalog_LRGBH(Target_List(i), 0)
                    red = Catalog_LRGBH(Target_List(i), 1)
                    green = Catalog_LRGBH(Target_List(i), 2)
                    blue = Catalog_LRGBH(Target_List(i), 3)
                    halpha = Catalog_LRGBH(Target_List(i), 4)
                    nset = 0

                    If lum > 0 Then
                        S_Target(n).Filter(nset) = Catalog_L_Fltr(Target_List(i))
                        S_Target(n).Exposure(nset) = Catalog_L_Secs(Target_List(i))
                        S_Target(n).Bin(nset) = Catalog_L_Bin(Target_List(i))
                        S_Target(n).Count(nset) = lum
                        ' The guide exposure comes from Guidestar_Exposure for this filter and the
                        ' guide star magnitude.
                        S_Target(n).Guide(nset) = Guidestar_Exposure(Catalog_L_Fltr(Target_List(i)), Catalog_Guidestar_Mag(Target_List(i)))
                        nset = nset + 1
                    End If

                    If red > 0 Then
                        S_Target(n).Filter(nset) = Catalog_R_Fltr(Target_List(i))
                        S_Target(n).Exposure(nset) = Catalog_R_Secs(Target_List(i))
                        S_Target(n).Bin(nset) = Catalog_RGB_Bin(Target_List(i))
                        S_Target(n).Count(nset) = red
                        S_Target(n).Guide(nset) = Guidestar_Exposure(Catalog_R_Fltr(Target_List(i)), Catalog_Guidestar_Mag(Target_List(i)))
                        nset = nset + 1
                    End If

                    If green > 0 Then
                        S_Target(n).Filter(nset) = Catalog_G_Fltr(Target_List(i))
                        S_Target(n).Exposure(nset) = Catalog_G_Secs(Target_List(i))
                        S_Target(n).Bin(nset) = Catalog_RGB_Bin(Target_List(i))
                        S_Target(n).Count(nset) = green
                        S_Target(n).Guide(nset) = Guidestar_Exposure(Catalog_G_Fltr(Target_List(i)), Catalog_Guidestar_Mag(Target_List(i)))
                        nset = nset + 1
                    End If

                    If blue > 0 Then
                        S_Target(n).Filter(nset) = Catalog_B_Fltr(Target_List(i))
                        S_Target(n).Exposure(nset) = Catalog_B_Secs(Target_List(i))
                        S_Target(n).Bin(nset) = Catalog_RGB_Bin(Target_List(i))
                        S_Target(n).Count(nset) = blue
                        S_Target(n).Guide(nset) = Guidestar_Exposure(Catalog_B_Fltr(Target_List(i)), Catalog_Guidestar_Mag(Target_List(i)))
                        nset = nset + 1
                    End If

                    If halpha > 0 Then
                        S_Target(n).Filter(nset) = Catalog_H_Fltr(Target_List(i))
                        S_Target(n).Exposure(nset) = Catalog_H_Secs(Target_List(i))
                        S_Target(n).Bin(nset) = Catalog_H_Bin(Target_List(i))
                        S_Target(n).Count(nset) = halpha
                        S_Target(n).Guide(nset) = Guidestar_Exposure(Catalog_H_Fltr(Target_List(i)), Catalog_Guidestar_Mag(Target_List(i)))
                        nset = nset + 1
                    End If

                    S_Target(n).N_Sets = nset
                    n = n + 1
                    ' Updated after each exported target, so it equals the number of filled slots.
                    Session.N_S_Targets = n

                End If

                ' Staircase splits each colour filter's frames into a first and a second half,
                ' placed on either side of the luminance frames. The split is adjusted so that the
                ' middle of the sequence falls at the target's transit.
                If Catalog_Sequence_Type(Target_List(i)) = "Staircase" Then

                    ' setup staircase exposure sequence

                    lum = Catalog_LRGBH(Target_List(i), 0)
                    red = Catalog_LRGBH(Target_List(i), 1)
                    ' Math.Round rounds halves to even, so 5 red frames give r1 = 2 and r2 = 3.
                    ' Green takes the rounded half as its second part, so 5 green frames give g1 =
                    ' 3 and g2 = 2.
                    r1 = Math.Round(red / 2)
                    r2 = red - r1
                    green = Catalog_LRGBH(Target_List(i), 2)
                    g2 = Math.Round(green / 2)
                    g1 = green - g2
                    blue = Catalog_LRGBH(Target_List(i), 3)
                    b1 = Math.Round(blue / 2)
                    b2 = blue - b1
                    halpha = Catalog_LRGBH(Target_List(i), 4)
                    h1 = Math.Round(halpha / 2)
                    h2 = halpha - h1

                    transit = Catalog_Transit(Target_List(i))

                    ' shift frames between the halves until the middle of the sequence meets the transit

                    finish = t + (1 - (Catalog_Overhead(Target_List(i)) / 100)) * (r1 * (Catalog_R_Secs(Target_List(i)) + Catalog_Dnld(Target_List(i), Catalog_RGB_Bin(Target_List(i)) - 1)) + g1 * (Catalog_G_Secs(Target_List(i)) + Catalog_Dnld(Target_List(i), Catalog_RGB_Bin(Target_List(i)) - 1)) + b1 * (Catalog_B_Secs(Target_List(i)) + Catalog_Dnld(Target_List(i), Catalog_RGB_Bin(Target_List(i)) - 1)) + h1 * (Catalog_H_Secs(Target_List(i)) + Catalog_Dnld(Target_List(i), Catalog_H_Bin(Target_List(i)) - 1)) + (lum / 2) * (Catalog_L_Secs(Target_List(i)) + Catalog_Dnld(Target_List(i), Catalog_L_Bin(Target_List(i)) - 1))) / 86400
                    ' finish estimates the sequence midpoint as t plus the first-half frame times
                    ' and half the luminance time, scaled by (1 − overhead/100). If the midpoint
                    ' falls after transit, frames move from the first halves to the second ones,
                    ' one at a time in the order H, R, G, B; otherwise they move the other way.
                    If finish > transit Then
                        ' Stops when the midpoint reaches transit or the first halves are empty. A
                        ' target whose transit falls before t therefore ends with every colour
                        ' frame in the second half.
                        While finish > transit And r1 + g1 + b1 + h1 > 0
                            If h1 > 0 Then
                                h1 = h1 - 1
                                h2 = halpha - h1
                            ElseIf r1 > 0 Then
                                r1 = r1 - 1
                                r2 = red - r1
                            ElseIf g1 > 0 Then
                                g1 = g1 - 1
                                g2 = green - g1
                            ElseIf b1 > 0 Then
                                b1 = b1 - 1
                                b2 = blue - b1
                            End If
                            finish = t + (1 - (Catalog_Overhead(Target_List(i)) / 100)) * (r1 * (Catalog_R_Secs(Target_List(i)) + Catalog_Dnld(Target_List(i), Catalog_RGB_Bin(Target_List(i)) - 1)) + g1 * (Catalog_G_Secs(Target_List(i)) + Catalog_Dnld(Target_List(i), Catalog_RGB_Bin(Target_List(i)) - 1)) + b1 * (Catalog_B_Secs(Target_List(i)) + Catalog_Dnld(Target_List(i), Catalog_RGB_Bin(Target_List(i)) - 1)) + h1 * (Catalog_H_Secs(Target_List(i)) + Catalog_Dnld(Target_List(i), Catalog_H_Bin(Target_List(i)) - 1)) + (lum / 2) * (Catalog_L_Secs(Target_List(i)) + Catalog_Dnld(Target_List(i), Catalog_L_Bin(Target_List(i)) - 1))) / 86400
                        End While
                    Else
                        ' Mirror case: frames move into the first halves until the estimated
                        ' midpoint is no longer before transit or the second halves are empty.
                        While finish < transit And r2 + g2 + b2 + h2 > 0
                            If h2 > 0 Then
                                h2 = h2 - 1
                                h1 = halpha - h2
                            ElseIf r2 > 0 Then
                                r2 = r2 - 1
                                r1 = red - r2
                            ElseIf g2 > 0 Then
                                g2 = g2 - 1
                                g1 = green - g2
                            ElseIf b2 > 0 Then
                                b2 = b2 - 1
                                b1 = blue - b2
                            End If
                            finish = t + (1 - (Catalog_Overhead(Target_List(i)) / 100)) * (r1 * (Catalog_R_Secs(Target_List(i)) + Catalog_Dnld(Target_List(i), Catalog_RGB_Bin(Target_List(i)) - 1)) + g1 * (Catalog_G_Secs(Target_List(i)) + Catalog_Dnld(Target_List(i), Catalog_RGB_Bin(Target_List(i)) - 1)) + b1 * (Catalog_B_Secs(Target_List(i)) + Catalog_Dnld(Target_List(i), Catalog_RGB_Bin(Target_List(i)) - 1)) + h1 * (Catalog_H_Secs(Target_List(i)) + Catalog_Dnld(Target_List(i), Catalog_H_Bin(Target_List(i)) - 1)) + (lum / 2) * (Catalog_L_Secs(Target_List(i)) + Catalog_Dnld(Target_List(i), Catalog_L_Bin(Target_List(i)) - 1))) / 86400
                        End While
                    End If

                    ' without luminance, put the frames of a filter into one block

                    If lum = 0 Then
                        ' With no luminance frames, only the first non-empty filter among B, G, R
                        ' and H, tested in that order, is merged into its first half; the others
                        ' keep their split.
                        b1 = blue
                        b2 = 0

                        If b1 = 0 Then
                            g1 = green
                            g2 = 0

                            If g1 = 0 Then
                                r1 = red
                                r2 = 0

                                If r1 = 0 Then
                                    h1 = halpha
                                    h2 = 0
                                End If
                            End If
                        End If
                    End If

                    ' with every filter split in two, keep red and green each in one block

                    If lum > 0 And r1 > 0 And r2 > 0 And g1 > 0 And g2 > 0 And b1 > 0 And b2 > 0 And h1 > 0 And h2 > 0 Then
                        ' Reached only when luminance is present and every half is non-zero. If
                        ' either red half is no larger than both green halves, red is merged into
                        ' one block and green shifts the same number of frames the other way.
                        ' Otherwise green is merged and red compensates.
                        If (r1 <= g1 And r1 <= g2) Or (r2 <= g1 And r2 <= g2) Then
                            ' Example: r1 = 3, r2 = 2, g1 = 3, g2 = 2. The second test holds and
                            ' r1 ≥ r2, so g1 = 3 − 2 = 1 and g2 = 4, while red becomes r1 = 5 and
                            ' r2 = 0.
                            If r1 >= r2 Then
                                If g1 >= r2 Then
                                    g1 = g1 - r2
                                    g2 = g2 + r2
                                Else
                                    g1 = 0
                                    g2 = green
                                End If
                                r1 = red
                                r2 = 0
                            Else
                                If g2 >= r1 Then
                                    g1 = g1 + r1
                                    g2 = g2 - r1
                                Else
                                    g1 = green
                                    g2 = 0
                                End If
                                r1 = 0
                                r2 = red
                            End If
                        ElseIf g1 >= g2 Then
                            ' Green is merged into its first block, and red moves g2 frames to its
                            ' second half, or all of them when r1 is smaller than g2.
                            If r1 >= g2 Then
                                r1 = r1 - g2
                                r2 = r2 + g2
                            Else
                                r1 = 0
                                r2 = red
                            End If
                            g1 = green
                            g2 = 0
                        Else
                            If r2 >= g1 Then
                                r1 = r1 + g1
                                r2 = r2 - g1
                            Else
                                r1 = red
                                r2 = 0
                            End If
                            g1 = 0
                            g2 = green
                        End If
                    End If

                    ' Sets are written in the mirrored order H1, R1, G1, B1, L, B2, G2, R2, H2,
                    ' skipping empty halves. Luminance sits in the middle and at most nine sets
                    ' are written.
                    nset = 0
                    If h1 > 0 Then
                        S_Target(n).Filter(nset) = Catalog_H_Fltr(Target_List(i))
                        S_Target(n).Exposure(nset) = Catalog_H_Secs(Target_List(i))
                        S_Target(n).Bin(nset) = Catalog_H_Bin(Target_List(i))
                        S_Target(n).Count(nset) = h1
                        S_Target(n).Guide(nset) = Guidestar_Exposure(Catalog_H_Fltr(Target_List(i)), Catalog_Guidestar_Mag(Target_List(i)))
                        nset = nset + 1
                    End If
                    If r1 > 0 Then
                        S_Target(n).Filter(nset) = Catalog_R_Fltr(Target_List(i))
                        S_Target(n).Exposure(nset) = Catalog_R_Secs(Target_List(i))
                        S_Target(n).Bin(nset) = Catalog_RGB_Bin(Target_List(i))
                        S_Target(n).Count(nset) = r1
                        S_Target(n).Guide(nset) = Guidestar_Exposure(Catalog_R_Fltr(Target_List(i)), Catalog_Guidestar_Mag(Target_List(i)))
                        nset = nset + 1
                    End If
                    If g1 > 0 Then
                        S_Target(n).Filter(nset) = Catalog_G_Fltr(Target_List(i))
                        S_Target(n).Exposure(nset) = Catalog_G_Secs(Target_List(i))
                        S_Target(n).Bin(nset) = Catalog_RGB_Bin(Target_List(i))
                        S_Target(n).Count(nset) = g1
                        S_Target(n).Guide(nset) = Guidestar_Exposure(Catalog_G_Fltr(Target_List(i)), Catalog_Guidestar_Mag(Target_List(i)))
                        nset = nset + 1
                    End If
                    If b1 > 0 Then
                        S_Target(n).Filter(nset) = Catalog_B_Fltr(Target_List(i))
                        S_Target(n).Exposure(nset) = Catalog_B_Secs(Target_List(i))
                        S_Target(n).Bin(nset) = Catalog_RGB_Bin(Target_List(i))
                        S_Target(n).Count(nset) = b1
                        S_Target(n).Guide(nset) = Guidestar_Exposure(Catalog_B_Fltr(Target_List(i)), Catalog_Guidestar_Mag(Target_List(i)))
                        nset = nset + 1
                    End If
                    If lum > 0 Then
                        S_Target(n).Filter(nset) = Catalog_L_Fltr(Target_List(i))
                        S_Target(n).Exposure(nset) = Catalog_L_Secs(Target_List(i))
                        S_Target(n).Bin(nset) = Catalog_L_Bin(Target_List(i))
                        S_Target(n).Count(nset) = lum
                        S_Target(n).Guide(nset) = Guidestar_Exposure(Catalog_L_Fltr(Target_List(i)), Catalog_Guidestar_Mag(Target_List(i)))
                        nset = nset + 1
                    End If
                    If b2 > 0 Then
                        S_Target(n).Filter(nset) = Catalog_B_Fltr(Target_List(i))
                        S_Target(n).Exposure(nset) = Catalog_B_Secs(Target_List(i))
                        S_Target(n).Bin(nset) = Catalog_RGB_Bin(Target_List(i))
                        S_Target(n).Count(nset) = b2
                        S_Target(n).Guide(nset) = Guidestar_Exposure(Catalog_B_Fltr(Target_List(i)), Catalog_Guidestar_Mag(Target_List(i)))
                        nset = nset + 1
                    End If
                    If g2 > 0 Then
                        S_Target(n).Filter(nset) = Catalog_G_Fltr(Target_List(i))
                        S_Target(n).Exposure(nset) = Catalog_G_Secs(Target_List(i))
                        S_Target(n).Bin(nset) = Catalog_RGB_Bin(Target_List(i))
                        S_Target(n).Count(nset) = g2
                        S_Target(n).Guide(nset) = Guidestar_Exposure(Catalog_G_Fltr(Target_List(i)), Catalog_Guidestar_Mag(Target_List(i)))
                        nset = nset + 1
                    End If
                    If r2 > 0 Then
                        S_Target(n).Filter(nset) = Catalog_R_Fltr(Target_List(i))
                        S_Target(n).Exposure(nset) = Catalog_R_Secs(Target_List(i))
                        S_Target(n).Bin(nset) = Catalog_RGB_Bin(Target_List(i))
                        S_Target(n).Count(nset) = r2
                        S_Target(n).Guide(nset) = Guidestar_Exposure(Catalog_R_Fltr(Target_List(i)), Catalog_Guidestar_Mag(Target_List(i)))
                        nset = nset + 1
                    End If
                    If h2 > 0 Then
                        S_Target(n).Filter(nset) = Catalog_H_Fltr(Target_List(i))
                        S_Target(n).Exposure(nset) = Catalog_H_Secs(Target_List(i))
                        S_Target(n).Bin(nset) = Catalog_H_Bin(Target_List(i))
                        S_Target(n).Count(nset) = h2
                        S_Target(n).Guide(nset) = Guidestar_Exposure(Catalog_H_Fltr(Target_List(i)), Catalog_Guidestar_Mag(Target_List(i)))
                        nset = nset + 1
                    End If

                    S_Target(n).N_Sets = nset

                    ' This target's time in seconds sums count × (exposure + download) over all
                    ' five filters.
                    L = (Catalog_L_Secs(Target_List(i)) + Catalog_Dnld(Target_List(i), Catalog_L_Bin(Target_List(i)) - 1)) * lum
                    L = L + (Catalog_R_Secs(Target_List(i)) + Catalog_Dnld(Target_List(i), Catalog_RGB_Bin(Target_List(i)) - 1)) * red
                    L = L + (Catalog_G_Secs(Target_List(i)) + Catalog_Dnld(Target_List(i), Catalog_RGB_Bin(Target_List(i)) - 1)) * green
                    L = L + (Catalog_B_Secs(Target_List(i)) + Catalog_Dnld(Target_List(i), Catalog_RGB_Bin(Target_List(i)) - 1)) * blue
                    L = L + (Catalog_H_Secs(Target_List(i)) + Catalog_Dnld(Target_List(i), Catalog_H_Bin(Target_List(i)) - 1)) * halpha
                    ' Scaled by cycles and by (1 − overhead/100), the same factor used in finish,
                    ' so the next Staircase target's midpoint estimate starts where this one is
                    ' taken to end. t is not moved in the Shuffle branch.
                    L = L * Catalog_N_Cycles(Target_List(i)) * (1 - (Catalog_Overhead(Target_List(i)) / 100))

                    t = t + (L / 86400)

                    n = n + 1
                    Session.N_S_Targets = n

                End If

            End If

        Next

        ' Plan_Duration still holds its previous value here, so a changed plan length clears
        ' Plan_Saved.
        If Not Plan_Duration = Plan_End - Plan_Start Then Plan_Saved = False
        If Not Old_Value = Session.N_S_Targets Then Plan_Saved = False

        ' An empty session counts as saved, whatever the two checks above found.
        If Session.N_S_Targets = 0 Then Plan_Saved = True

        Plan_Duration = Plan_End - Plan_Start
        ' Dark time left after the plan; it is negative when the plan runs past Dark_End.
        Plan_Remaining = Dark_End - Plan_End

        ' Plan_Names lists the checked catalog IDs in Target_List order, each followed by a space.
        Plan_Names = ""
        For i = 0 To Target_Count - 1
            If Catalog_Checked(Target_List(i)) = CheckState.Checked Then Plan_Names = Plan_Names + Catalog_ID(Target_List(i)) + " "
        Next

    End Sub

#End Region

End Class
End Namespace
