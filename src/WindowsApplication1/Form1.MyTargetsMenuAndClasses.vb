' Handles the form's menu actions for a target list file, exiting with an optional session save,
' copying DSS images under numeric encoded names, angular separation and dark cycle generation,
' and declares plain data classes for session, target and camera settings. The target list file
' holds one catalog ID per line: Add appends the current target, Edit rewrites the whole file from
' a dialog, and Load keeps only the Target_List entries whose ID appears in the file. Load calls
' Find_Targets with the three filter fields temporarily set to 0, 99 and 0, then restores the
' user's values.
Imports System.IO, System.Math, System.Drawing, System.Drawing.Bitmap, System.Collections, System.Drawing.Drawing2D, System.Drawing.Image, System.Drawing.Imaging

Namespace WindowsApplication1
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Filter values that the Load handler saves, overrides and restores around its call to
    ''' Find_Targets.
    ''' </summary>
    Public Filter_Min_Duration#, Filter_Size#, Filter_Mag#

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' The save prompt appears only for an unsaved plan with acquisition CCDAP or ACP; in every
        ' other case the application exits at once.
        If Plan_Saved = False AndAlso (Site_Acquisition = "CCDAP" Or Site_Acquisition = "ACP") Then
            If MsgBox("Save Session Plan?", vbYesNo, "Closing CCDNavigator") = vbYes Then
                Dim s_date
                ' Builds a year-month-day string with zero-padded parts, so month 3 and day 5
                ' become "03" and "05".
                s_date = CStr(Year(Session_Date)) + "-"
                If Month(Session_Date) < 10 Then s_date = s_date + "0"
                s_date = s_date + CStr(Month(Session_Date)) + "-"
                If Day(Session_Date) < 10 Then s_date = s_date + "0"
                s_date = s_date + CStr(Day(Session_Date))
                Save_Session(s_date)
            End If
        End If
        Application.Exit()
    End Sub

    Private Sub AddCurrentTargetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddCurrentTargetToolStripMenuItem.Click
        Dim Content$
        Content = ""
        ' A missing file counts as empty content, so the first ID is always appended.
        If oFS.FileExists(MyTargets_File) Then Content = My.Computer.FileSystem.ReadAllText(MyTargets_File)
        ' Skips the append when the ID already occurs as a whole line of the file.
        If InStr(vbCrLf + Content + vbCrLf, vbCrLf + Catalog_ID(Target_List(Target)) + vbCrLf) = 0 Then
            ' Appending with WriteAllText creates the file when it does not exist.
            My.Computer.FileSystem.WriteAllText(MyTargets_File, Catalog_ID(Target_List(Target)) + vbCrLf, True)
        End If
    End Sub

    Private Sub EditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditToolStripMenuItem.Click
        Dim Targs
        Targs = ""
        If oFS.FileExists(MyTargets_File) Then Targs = My.Computer.FileSystem.ReadAllText(MyTargets_File)
        MyTargs_List.TextBox1.Text = Targs
        If MyTargs_List.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If Len(MyTargs_List.TextBox1.Text) >= 2 Then
                ' Mid at Len-1 reads the second-to-last character, which is CR when the text ends
                ' in CRLF, so a CRLF is added only to an unterminated last line; text under two
                ' characters gets none.
                If Mid(MyTargs_List.TextBox1.Text, Len(MyTargs_List.TextBox1.Text) - 1, 1) <> vbCr Then MyTargs_List.TextBox1.Text += vbCrLf
            End If
            ' VB Trim strips only spaces, so the trailing CRLF added above survives.
            My.Computer.FileSystem.WriteAllText(MyTargets_File, Trim(MyTargs_List.TextBox1.Text), False)
        End If
    End Sub

    Private Sub LoadMyTargetsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadMyTargetsToolStripMenuItem.Click
        Dim Targs, i, j, Temp
        Dim Filter_Min_Duration_hold
        Dim Filter_Size_hold
        Dim Filter_Mag_hold
        If oFS.FileExists(MyTargets_File) Then
            Targs = My.Computer.FileSystem.ReadAllText(MyTargets_File)
            i = 0
            Temp = ""
            ' Rewrites "M31 CRLF NGC 7000 CRLF" as "[M31][NGC 7000]": CR closes a bracket, and LF
            ' opens one unless it is the final character. Only lines that end in CR get a closing
            ' bracket, so only those can match below.
            For i = 1 To Len(Targs)
                If i = 1 Then Temp += "["
                If Mid(Targs, i, 1) = vbCr Then
                    Temp += "]"
                ElseIf Mid(Targs, i, 1) = vbLf Then
                    If i < Len(Targs) Then Temp += "["
                Else
                    Temp += Mid(Targs, i, 1)
                End If
            Next
            ' The filters are saved here so that the values restored after Find_Targets are the
            ' user's own.
            Filter_Min_Duration_hold = Filter_Min_Duration
            Filter_Mag_hold = Filter_Mag
            Filter_Size_hold = Filter_Size
            Filter_Min_Duration = 0
            Filter_Mag = 99
            Filter_Size = 0
            Find_Targets()
            j = 0
            Targs = Temp
            ' Compacts Target_List in place and keeps its order; j never exceeds i, so no entry is
            ' overwritten before it is read.
            For i = 0 To Target_Count - 1
                If InStr(Targs, "[" + Catalog_ID(Target_List(i)) + "]") > 0 Then
                    Target_List(j) = Target_List(i)
                    j = j + 1
                End If
            Next
            Target_Count = j
            ' Selection resets to the first kept target because the old index may now be out of
            ' range.
            Target = 0
            Filter_Min_Duration = Filter_Min_Duration_hold
            Filter_Mag = Filter_Mag_hold
            Filter_Size = Filter_Size_hold
            Refresh_GUI()
        End If
    End Sub

    Private Sub BuyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuyToolStripMenuItem.Click
        System.Diagnostics.Process.Start("http://www.shop.example/buy")
    End Sub


    Private Sub Load_DSS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Load_DSS.Click
        Dim code, j

        For j = 0 To Catalog_N_Objs - 1
            code = Encode_Name(Catalog_ID(j))
            ' The message fires whenever the encoded file already exists, so a rerun reports every
            ' ID that an earlier run copied.
            If File.Exists(DSS_Folder + "\..\Encoded\" + code + ".jpg") Then MsgBox(Catalog_ID(j) + " " + code + " already used")
            If File.Exists(DSS_Folder + "\" + Catalog_ID(j) + ".jpg") AndAlso Not File.Exists(DSS_Folder + "\..\Encoded\" + code + ".jpg") Then
                File.Copy(DSS_Folder + "\" + Catalog_ID(j) + ".jpg", DSS_Folder + "\..\Encoded\" + code + ".jpg")
                GUI_Object.Text = Catalog_ID(j)
            End If
        Next
        GUI_Object.Text = "Finished"

    End Sub

    Function Encode_Name(x)
        Dim t, j
        Dim c As Char
        t = ""
        j = 1
        ' Mid returns "" past the end, which stops the loop; each character becomes its decimal
        ' code, so "M31" gives "775149" and an empty name gives "".
        Do Until Mid(x, j, 1) = ""
            c = Mid(x, j, 1)
            t &= AscW(c)
            j += 1
        Loop
        Encode_Name = t
    End Function

    ''' <summary>
    ''' Great-circle separation in degrees by the spherical law of cosines; RA is taken in hours
    ''' (times 15 for degrees) and Dec in degrees. The clamp keeps Acos from returning NaN on
    ''' rounding error, and equal RA with Dec 10 and 20 gives 10.
    ''' </summary>
    Function Distance(RA1, DC1, RA2, DC2)
        Dim Angle_Dec_1, Angle_Dec_2, Delta_RA, Distance_Rad, Angle_Pa
        Angle_Dec_1 = DC1 * pi / 180
        Angle_Dec_2 = DC2 * pi / 180
        Delta_RA = (RA2 - RA1) * 15 * pi / 180
        Distance_Rad = Acos(Min(1.0, Max(-1.0, Sin(Angle_Dec_1) * Sin(Angle_Dec_2) + Cos(Angle_Dec_1) * Cos(Angle_Dec_2) * Cos(Delta_RA))))
        Angle_Pa = Distance_Rad * 180 / pi
        Distance = Angle_Pa
    End Function

    Private Sub Gen_Dark_Cycle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Gen_Dark_Cycle.Click
        Gen_Dark_Cycle.BackColor = Color.Yellow
        Gen_Dark_Cycle.Text = "Working"
        ' Repaints the form so that the yellow "Working" state shows before the blocking call.
        Refresh()
        Annual_Dark_Cycle()
        Gen_Dark_Cycle.BackColor = Color.GhostWhite
        Gen_Dark_Cycle.Text = "Dark Cycle"
    End Sub

    Class Session_Class
        Public StartDate As String
        Public StartTime As String
        Public N_S_Targets As Integer
    End Class

    Class S_Target_Class
        Public ID As String
        Public RA As Double
        Public DC As Double
        Public Start As Double
        Public Guidestar_Name As String
        Public Guidestar_Mag As Double
        Public Guidestar_Class As String
        Public Angle As Double
        Public Repeat As Integer
        Public N_Sets As Integer
        ''' <summary>
        ''' Each per-set array is declared with upper bound 8, giving nine slots indexed 0 to 8.
        ''' </summary>
        Public Filter(8)
        Public Bin(8)
        Public Exposure(8)
        Public Count(8)
        Public Guide(8)
    End Class


    Class Camera_Obj
        Public Name
        Public Active
        Public Angle
        Public Reference
        Public EW_Offset
        Public NS_Offset
        Public Scale
        ''' <summary>
        ''' Dnld(3) holds four entries, indexed 0 to 3.
        ''' </summary>
        Public Dnld(3)
        Public Overhead
        Public L_Fltr
        Public R_Fltr
        Public G_Fltr
        Public B_Fltr
        Public H_Fltr
        Public L_Secs
        Public R_Secs
        Public G_Secs
        Public B_Secs
        Public H_Secs
        Public L_Bin As Integer
        Public RGB_Bin As Integer
        Public H_Bin As Integer
        Public Sequence_Type
        Public Zero_Alloc
        Public Guider_Offset
        Public Guider_Angle
        Public Def_Ang
        Public X_FOV
        Public Y_FOV
    End Class

End Class
End Namespace
