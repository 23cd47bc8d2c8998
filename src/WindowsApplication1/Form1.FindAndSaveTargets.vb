' Builds and orders an observing target list from the loaded catalog, then copies the user's
' checked picks into parallel save arrays. Find_Targets filters catalog entries by size, magnitude
' and visible duration within the dark window, resets per-target settings, and fills Target_List
' with catalog indices sorted by start time. Save_Targets must run after Find_Targets, because it
' walks that same Target_List and reads the Catalog_Checked states set on it.
Imports System.Math
Imports System.Drawing.Printing
Imports System.IO.File
Imports System
Imports System.Runtime.InteropServices.Marshal
Imports Microsoft.Win32
Imports System.Timers
Imports System.Windows

Namespace WindowsApplication1
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
   Public Sub Find_Targets()
        'First Filter the  Targets for criteria
        Plan_Names = ""
        ' Target_Count is reset before the loop, so each call rebuilds the list from scratch
        ' rather than appending to the previous run.
        Target = 0
        Target_Count = 0
        Target_List(0) = 0
        Dim i
        For i = 0 To Catalog_N_Objs - 1
            If ((Catalog_Size(i) >= Filter_Size) And (Catalog_Size(i) <= Filter_MaxSize) And (Catalog_Mag(i) <= Filter_Mag)) Then
                ' The three Transit calls differ only in the last argument, which gives the start,
                ' transit and end times of the object's time above Filter_Elevation.
                Catalog_From(i) = Transit(Catalog_RA(i), Catalog_DC(i), Filter_Elevation, -1)
                Catalog_Transit(i) = Transit(Catalog_RA(i), Catalog_DC(i), Filter_Elevation, 0)
                Catalog_Until(i) = Transit(Catalog_RA(i), Catalog_DC(i), Filter_Elevation, 1)
                ' A negative start or end is treated as having no crossing of the elevation limit,
                ' so the whole dark window from Dark_Start to Dark_End is used.
                If ((Catalog_From(i) < 0) Or (Catalog_Until(i) < 0)) Then
                    Catalog_From(i) = Dark_Start
                    Catalog_Until(i) = Dark_End
                End If
                ' Times are shifted forward by the fixed constant so they land inside the night
                ' that ends at Dark_End. For example, with Dark_End 1.25 a start of 0.10 is below
                ' 0.25 and becomes about 1.097.
                If Catalog_From(i) < Dark_End - 1 Then Catalog_From(i) = Catalog_From(i) + 0.9972695500218436
                If Catalog_Until(i) < Catalog_From(i) Then Catalog_Until(i) = Catalog_Until(i) + 0.9972695500218436
                If Catalog_Transit(i) <= Dark_End - 1 Then Catalog_Transit(i) = Catalog_Transit(i) + 0.9972695500218436
                ' This moves the transit forward when it lies closer to the next night's window
                ' than to this one. For example, with Dark_Start 0.8, Dark_End 1.2 and transit
                ' 0.3, the gap 0.5 exceeds 0.1, so the transit is shifted.
                If Dark_Start - Catalog_Transit(i) > Catalog_Transit(i) + 1 - Dark_End Then Catalog_Transit(i) = Catalog_Transit(i) + 0.9972695500218436
                ' Clipping to Plan_Start and Dark_End can make Duration zero or negative, and such
                ' an entry then fails the minimum-duration test below.
                If (Catalog_From(i) < Plan_Start) Then Catalog_From(i) = Plan_Start
                If (Catalog_Until(i) > Dark_End) Then Catalog_Until(i) = Dark_End
                Catalog_Duration(i) = Catalog_Until(i) - Catalog_From(i)
                Catalog_Start(i) = Catalog_From(i)
                ' Each accepted entry starts unchecked, with placeholder guide-star values ("?"
                ' and magnitude 99) and the camera's default angle, so stale picks from an earlier
                ' run do not carry over.
                If Catalog_Duration(i) >= Filter_Min_Duration Then
                    Catalog_Checked(i) = System.Windows.Forms.CheckState.Unchecked
                    ' The placeholder image is swapped for a thumbnail only when a file named
                    ' after the catalog ID exists in Thumbnail_Folder.
                    If Catalog_Image(i) = (Thumbnail_Folder + "\" + "NO_IMAGE.jpg") Then
                        If oFS.FileExists((Thumbnail_Folder + "\" + Catalog_ID(i) + ".jpg")) Then
                            Catalog_Image(i) = Thumbnail_Folder + "\" + Catalog_ID(i) + ".jpg"
                        End If
                    End If
                    Catalog_GuideStar_Name(i) = "?"
                    Catalog_Guidestar_Mag(i) = 99
                    Catalog_Guidestar_Class(i) = "?"
                    Catalog_Angle(i) = Camera.Def_Ang
                    Target_List(Target_Count) = i
                    Target_Count = Target_Count + 1
                End If
            End If
        Next
        ' Now sort the filtered targets by Transit time
        Dim j, k
        ' This is an O(n²) exchange sort on Target_List. It orders entries by start time, then by
        ' end time, then by transit time, and entries equal on all three keep their current
        ' relative order.
        For i = 0 To Target_Count - 1
            For j = i + 1 To Target_Count - 1
                If Catalog_From(Target_List(i)) > Catalog_From(Target_List(j)) Then 'swap
                    k = Target_List(i)
                    Target_List(i) = Target_List(j)
                    Target_List(j) = k
                Else
                    If Catalog_From(Target_List(i)) = Catalog_From(Target_List(j)) Then
                        If (Catalog_Until(Target_List(i)) > Catalog_Until(Target_List(j))) Then
                            k = Target_List(i)
                            Target_List(i) = Target_List(j)
                            Target_List(j) = k
                        ElseIf (Catalog_Until(Target_List(i)) = Catalog_Until(Target_List(j))) Then
                            If Catalog_Transit(Target_List(i)) > Catalog_Transit(Target_List(j)) Then
                                k = Target_List(i)
                                Target_List(i) = Target_List(j)
                                Target_List(j) = k
                            End If
                        End If
                    End If
                End If
            Next
        Next
        ' Change_Camera runs only after the list is complete and sorted.
        Change_Camera()
    End Sub
    Public Sub Save_Targets()
        Dim i, j
        ' Saved entries are packed from index 0, so N_Saved_Targets ends as the count of checked
        ' targets. They keep the sorted Target_List order.
        N_Saved_Targets = 0
        For i = 0 To Target_Count - 1
            If Catalog_Checked(Target_List(i)) = System.Windows.Forms.CheckState.Checked Then
                'Copy the InterestingAttributes over
                Save_ID(N_Saved_Targets) = Catalog_ID(Target_List(i))
                Save_RA(N_Saved_Targets) = Catalog_RA(Target_List(i))
                Save_DC(N_Saved_Targets) = Catalog_DC(Target_List(i))
                Save_Guidestar_Name(N_Saved_Targets) = Catalog_GuideStar_Name(Target_List(i))
                Save_Guidestar_Mag(N_Saved_Targets) = Catalog_Guidestar_Mag(Target_List(i))
                Save_Guidestar_Class(N_Saved_Targets) = Catalog_Guidestar_Class(Target_List(i))
                Save_Angle(N_Saved_Targets) = Catalog_Angle(Target_List(i))

                ' LRGBH holds five values per target, and all five are copied.
                For j = 0 To 4
                    Save_LRGBH(N_Saved_Targets, j) = Catalog_LRGBH(Target_List(i), j)
                Next
                Save_Sequence_Type(N_Saved_Targets) = Catalog_Sequence_Type(Target_List(i))
                Save_L_Fltr(N_Saved_Targets) = Catalog_L_Fltr(Target_List(i))
                Save_R_Fltr(N_Saved_Targets) = Catalog_R_Fltr(Target_List(i))
                Save_G_Fltr(N_Saved_Targets) = Catalog_G_Fltr(Target_List(i))
                Save_B_Fltr(N_Saved_Targets) = Catalog_B_Fltr(Target_List(i))
                Save_H_Fltr(N_Saved_Targets) = Catalog_H_Fltr(Target_List(i))
                Save_L_Bin(N_Saved_Targets) = Catalog_L_Bin(Target_List(i))
                Save_RGB_Bin(N_Saved_Targets) = Catalog_RGB_Bin(Target_List(i))
                Save_H_Bin(N_Saved_Targets) = Catalog_H_Bin(Target_List(i))
                Save_L_Secs(N_Saved_Targets) = Catalog_L_Secs(Target_List(i))
                Save_R_Secs(N_Saved_Targets) = Catalog_R_Secs(Target_List(i))
                Save_G_Secs(N_Saved_Targets) = Catalog_G_Secs(Target_List(i))
                Save_B_Secs(N_Saved_Targets) = Catalog_B_Secs(Target_List(i))
                Save_H_Secs(N_Saved_Targets) = Catalog_H_Secs(Target_List(i))
                ' Dnld has three columns per target, and all three are copied.
                Save_Dnld(N_Saved_Targets, 0) = Catalog_Dnld(Target_List(i), 0)
                Save_Dnld(N_Saved_Targets, 1) = Catalog_Dnld(Target_List(i), 1)
                Save_Dnld(N_Saved_Targets, 2) = Catalog_Dnld(Target_List(i), 2)

                Save_Overhead(N_Saved_Targets) = Catalog_Overhead(Target_List(i))
                Save_N_Cycles(N_Saved_Targets) = Catalog_N_Cycles(Target_List(i))
                N_Saved_Targets = N_Saved_Targets + 1
            End If
        Next
    End Sub

End Class
End Namespace
