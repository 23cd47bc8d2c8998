' Reads a plain-text settings file of "Key = value" lines and copies each recognised value into
' form fields, Camera properties, or controls on the Fltr_Choose, Guider_Menu, Catalog_Chooser and
' FOV_Calc forms. Every line is tested against every key, and lines that match no key are skipped.
' When a key repeats, the later line wins. Parsing runs with the thread culture forced to en-US.
' The previous culture is saved first and restored in the Finally block, so later code sees the
' user's culture again.
Imports System.Globalization
Imports System.Threading
Namespace WindowsApplication1
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Name is untyped, so it is passed as Object. Most keys must start at column 1 (InStr = 1),
    ''' but FOV and Camera_Angle match anywhere in a line.
    ''' </summary>
    Public Sub Load_Parameters_File(ByVal Name)
        ' These locals are Object, so the reader calls and the string-to-number assignments below
        ' are late-bound and converted implicitly.
        Dim file2, F_L_line, FL_index

        ' A missing file returns before the culture is changed, so there is nothing to restore and
        ' every current setting stays as it was.
        If Not oFS.FileExists(Name) Then Return
        ' DaCulture holds the culture name so the Finally block can rebuild the same culture.
        DaCulture = CultureInfo.CurrentCulture.ToString
        ' Under en-US, values such as "12.5" read as twelve and a half, both in CDbl and in
        ' implicit conversions. Under a culture that uses a decimal comma they would parse
        ' differently.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")

        file2 = oFS.OpenTextFile(Name)
        Try
        While Not file2.AtEndOfStream
            ' The checks that follow are independent If statements with no Else, so one line could
            ' set several targets if it matched more than one key.
            F_L_line = file2.readline



            ' Each Mid start is the key length plus one: "Min_Availability = " has 19 characters,
            ' so the value starts at 20. The value is divided by 24, so "6" is stored as 0.25.
            If InStr(F_L_line, "Min_Availability = ") = 1 Then Filter_Min_Duration = Trim(Mid(F_L_line, 20)) / 24
            If InStr(F_L_line, "Plan_Path = ") = 1 Then Session_Plan_Folder = Trim(Mid(F_L_line, 13))
            ' Anchoring at position 1 keeps "Size = " from matching "MaxSize = 30", where "Size =
            ' " is found at position 4.
            If InStr(F_L_line, "Size = ") = 1 Then Filter_Size = Trim(Mid(F_L_line, 8))
            If InStr(F_L_line, "MaxSize = ") = 1 Then Filter_MaxSize = Trim(Mid(F_L_line, 11))
            If InStr(F_L_line, "Elevation = ") = 1 Then Filter_Elevation = Trim(Mid(F_L_line, 13))
            If InStr(F_L_line, "Mag = ") = 1 Then Filter_Mag = Trim(Mid(F_L_line, 7))
            If InStr(F_L_line, "Latitude = ") = 1 Then Site_Latitude = Trim(Mid(F_L_line, 12))
            If InStr(F_L_line, "Longitude = ") = 1 Then Site_Longitude = Trim(Mid(F_L_line, 13))
            If InStr(F_L_line, "Altitude = ") = 1 Then Site_Altitude = Trim(Mid(F_L_line, 12))
            If InStr(F_L_line, "TimeZone = ") = 1 Then Site_TimeZone = Trim(Mid(F_L_line, 12))
            If InStr(F_L_line, "DST_Used = ") = 1 Then Site_DST_Used = Trim(Mid(F_L_line, 12))
            If InStr(F_L_line, "Camera_Name = ") = 1 Then Camera.Name = Trim(Mid(F_L_line, 15))
            ' The value is split at the first "x" in the whole line. For "FOV = 30 x 20", "x" is
            ' at 10, so X gets Mid(line, 7, 2) = "30" and Y gets " 20". A line with no "x" gives a
            ' negative length, and Mid throws on that.
            If InStr(F_L_line, "FOV = ") > 0 Then
                Camera.X_FOV = Mid(F_L_line, 7, InStr(F_L_line, "x") - 8)
                Camera.Y_FOV = Mid(F_L_line, InStr(F_L_line, "x") + 1)
            End If

            If InStr(F_L_line, "Camera_Angle = ") > 0 Then
                Camera.Def_Ang = Trim(Mid(F_L_line, 16))
            End If
            ' Exposure settings for the L, R, G, B and H channels each use a 9-character key, so
            ' each value starts at 10.
            If InStr(F_L_line, "L_Secs = ") = 1 Then Camera.L_Secs = Trim(Mid(F_L_line, 10))
            If InStr(F_L_line, "R_Secs = ") = 1 Then Camera.R_Secs = Trim(Mid(F_L_line, 10))
            If InStr(F_L_line, "G_Secs = ") = 1 Then Camera.G_Secs = Trim(Mid(F_L_line, 10))
            If InStr(F_L_line, "B_Secs = ") = 1 Then Camera.B_Secs = Trim(Mid(F_L_line, 10))
            If InStr(F_L_line, "H_Secs = ") = 1 Then Camera.H_Secs = Trim(Mid(F_L_line, 10))

            ' Dnld slots 0, 1 and 2 take the 1x1, 2x2 and 3x3 keys in that order.
            If InStr(F_L_line, "Download 1x1 = ") = 1 Then Camera.Dnld(0) = Trim(Mid(F_L_line, 16))
            If InStr(F_L_line, "Download 2x2 = ") = 1 Then Camera.Dnld(1) = Trim(Mid(F_L_line, 16))
            If InStr(F_L_line, "Download 3x3 = ") = 1 Then Camera.Dnld(2) = Trim(Mid(F_L_line, 16))
            If InStr(F_L_line, "Overhead = ") = 1 Then Camera.Overhead = Trim(Mid(F_L_line, 12))


            ' These lines write straight into the Text of controls on another form, so that form's
            ' controls are filled whether or not it is shown.
            If InStr(F_L_line, "Filter_0 = ") = 1 Then Fltr_Choose.Filter_0.Text = Trim(Mid(F_L_line, 12))
            If InStr(F_L_line, "Filter_1 = ") = 1 Then Fltr_Choose.Filter_1.Text = Trim(Mid(F_L_line, 12))
            If InStr(F_L_line, "Filter_2 = ") = 1 Then Fltr_Choose.Filter_2.Text = Trim(Mid(F_L_line, 12))
            If InStr(F_L_line, "Filter_3 = ") = 1 Then Fltr_Choose.Filter_3.Text = Trim(Mid(F_L_line, 12))
            If InStr(F_L_line, "Filter_4 = ") = 1 Then Fltr_Choose.Filter_4.Text = Trim(Mid(F_L_line, 12))
            If InStr(F_L_line, "Filter_5 = ") = 1 Then Fltr_Choose.Filter_5.Text = Trim(Mid(F_L_line, 12))
            If InStr(F_L_line, "Filter_6 = ") = 1 Then Fltr_Choose.Filter_6.Text = Trim(Mid(F_L_line, 12))
            If InStr(F_L_line, "Filter_7 = ") = 1 Then Fltr_Choose.Filter_7.Text = Trim(Mid(F_L_line, 12))
            If InStr(F_L_line, "Filter_8 = ") = 1 Then Fltr_Choose.Filter_8.Text = Trim(Mid(F_L_line, 12))
            If InStr(F_L_line, "Filter_9 = ") = 1 Then Fltr_Choose.Filter_9.Text = Trim(Mid(F_L_line, 12))
            If InStr(F_L_line, "Guide_Preference = ") = 1 Then Guider_Menu.Guide_Preference.Text = Trim(Mid(F_L_line, 20))
            ' CDbl throws on text that is not a number. The Finally block still closes the file
            ' and restores the culture, and the exception reaches the caller. Settings read before
            ' the bad line keep their new values.
            If InStr(F_L_line, "Ref_1_Mag = ") = 1 Then Guider_Menu.Ref_1_Mag.Value = CDbl(Trim(Mid(F_L_line, 13)))
            If InStr(F_L_line, "Ref_2_Mag = ") = 1 Then Guider_Menu.Ref_2_Mag.Value = CDbl(Trim(Mid(F_L_line, 13)))
            If InStr(F_L_line, "Ref_1_Fltr_0 = ") = 1 Then Guider_Menu.Ref_1_Fltr_0.Value = CDbl(Trim(Mid(F_L_line, 16)))
            If InStr(F_L_line, "Ref_1_Fltr_1 = ") = 1 Then Guider_Menu.Ref_1_Fltr_1.Value = CDbl(Trim(Mid(F_L_line, 16)))
            If InStr(F_L_line, "Ref_1_Fltr_2 = ") = 1 Then Guider_Menu.Ref_1_Fltr_2.Value = CDbl(Trim(Mid(F_L_line, 16)))
            If InStr(F_L_line, "Ref_1_Fltr_3 = ") = 1 Then Guider_Menu.Ref_1_Fltr_3.Value = CDbl(Trim(Mid(F_L_line, 16)))
            If InStr(F_L_line, "Ref_1_Fltr_4 = ") = 1 Then Guider_Menu.Ref_1_Fltr_4.Value = CDbl(Trim(Mid(F_L_line, 16)))
            If InStr(F_L_line, "Ref_1_Fltr_5 = ") = 1 Then Guider_Menu.Ref_1_Fltr_5.Value = CDbl(Trim(Mid(F_L_line, 16)))
            If InStr(F_L_line, "Ref_1_Fltr_6 = ") = 1 Then Guider_Menu.Ref_1_Fltr_6.Value = CDbl(Trim(Mid(F_L_line, 16)))
            If InStr(F_L_line, "Ref_1_Fltr_7 = ") = 1 Then Guider_Menu.Ref_1_Fltr_7.Value = CDbl(Trim(Mid(F_L_line, 16)))
            If InStr(F_L_line, "Ref_1_Fltr_8 = ") = 1 Then Guider_Menu.Ref_1_Fltr_8.Value = CDbl(Trim(Mid(F_L_line, 16)))
            If InStr(F_L_line, "Ref_1_Fltr_9 = ") = 1 Then Guider_Menu.Ref_1_Fltr_9.Value = CDbl(Trim(Mid(F_L_line, 16)))
            If InStr(F_L_line, "Ref_2_Fltr_0 = ") = 1 Then Guider_Menu.Ref_2_Fltr_0.Value = CDbl(Trim(Mid(F_L_line, 16)))
            If InStr(F_L_line, "Ref_2_Fltr_1 = ") = 1 Then Guider_Menu.Ref_2_Fltr_1.Value = CDbl(Trim(Mid(F_L_line, 16)))
            If InStr(F_L_line, "Ref_2_Fltr_2 = ") = 1 Then Guider_Menu.Ref_2_Fltr_2.Value = CDbl(Trim(Mid(F_L_line, 16)))
            If InStr(F_L_line, "Ref_2_Fltr_3 = ") = 1 Then Guider_Menu.Ref_2_Fltr_3.Value = CDbl(Trim(Mid(F_L_line, 16)))
            If InStr(F_L_line, "Ref_2_Fltr_4 = ") = 1 Then Guider_Menu.Ref_2_Fltr_4.Value = CDbl(Trim(Mid(F_L_line, 16)))
            If InStr(F_L_line, "Ref_2_Fltr_5 = ") = 1 Then Guider_Menu.Ref_2_Fltr_5.Value = CDbl(Trim(Mid(F_L_line, 16)))
            If InStr(F_L_line, "Ref_2_Fltr_6 = ") = 1 Then Guider_Menu.Ref_2_Fltr_6.Value = CDbl(Trim(Mid(F_L_line, 16)))
            If InStr(F_L_line, "Ref_2_Fltr_7 = ") = 1 Then Guider_Menu.Ref_2_Fltr_7.Value = CDbl(Trim(Mid(F_L_line, 16)))
            If InStr(F_L_line, "Ref_2_Fltr_8 = ") = 1 Then Guider_Menu.Ref_2_Fltr_8.Value = CDbl(Trim(Mid(F_L_line, 16)))
            If InStr(F_L_line, "Ref_2_Fltr_9 = ") = 1 Then Guider_Menu.Ref_2_Fltr_9.Value = CDbl(Trim(Mid(F_L_line, 16)))
            If InStr(F_L_line, "Filter_L = ") = 1 Then Camera.L_Fltr = Trim(Mid(F_L_line, 12))
            If InStr(F_L_line, "Filter_R = ") = 1 Then Camera.R_Fltr = Trim(Mid(F_L_line, 12))
            If InStr(F_L_line, "Filter_G = ") = 1 Then Camera.G_Fltr = Trim(Mid(F_L_line, 12))
            If InStr(F_L_line, "Filter_B = ") = 1 Then Camera.B_Fltr = Trim(Mid(F_L_line, 12))
            If InStr(F_L_line, "Filter_H = ") = 1 Then Camera.H_Fltr = Trim(Mid(F_L_line, 12))
            ' Bin values go through CDbl before CInt, so "2.0" is accepted and becomes 2. CInt
            ' rounds halves to even, so "2.5" also becomes 2.
            If InStr(F_L_line, "Bin_L = ") = 1 Then Camera.L_Bin = CInt(CDbl(Trim(Mid(F_L_line, 9))))
            If InStr(F_L_line, "Bin_RGB = ") = 1 Then Camera.RGB_Bin = CInt(CDbl(Trim(Mid(F_L_line, 11))))
            If InStr(F_L_line, "Bin_H = ") = 1 Then Camera.H_Bin = CInt(CDbl(Trim(Mid(F_L_line, 9))))
            If InStr(F_L_line, "Sequence_Type = ") = 1 Then Camera.Sequence_Type = Trim(Mid(F_L_line, 17))
            If InStr(F_L_line, "ZERO_Alloc = ") = 1 Then Camera.Zero_Alloc = Trim(Mid(F_L_line, 14))

            If InStr(F_L_line, "Guider_Offset = ") = 1 Then Camera.Guider_Offset = Trim(Mid(F_L_line, 17))
            If InStr(F_L_line, "Guider_Angle = ") = 1 Then Camera.Guider_Angle = Trim(Mid(F_L_line, 16))
            If InStr(F_L_line, "Planetarium = ") = 1 Then Site_Planetarium = Trim(Mid(F_L_line, 15))
            If InStr(F_L_line, "Acquisition = ") = 1 Then Site_Acquisition = Trim(Mid(F_L_line, 15))
            If InStr(F_L_line, "Twilight_Angle = ") = 1 Then Site_Twilight = Trim(Mid(F_L_line, 18))
            ' Checked takes the string through implicit Boolean conversion, so the value must read
            ' as True or False.
            If InStr(F_L_line, "AIC Catalog = ") = 1 Then Catalog_Chooser.RB_AIC.Checked = Trim(Mid(F_L_line, 15))
            ' This runs for every line, not only the AIC line, so the DSE button always ends up as
            ' the opposite of the AIC button. That holds even if the file has no AIC line.
            Catalog_Chooser.RB_DSE.Checked = Not Catalog_Chooser.RB_AIC.Checked

            ' CheckState is set from the text through a numeric conversion, so the value is
            ' expected as a number: 0 is Unchecked, 1 is Checked, 2 is Indeterminate.
            If InStr(F_L_line, "DSE_ABELL = ") = 1 Then Catalog_Chooser.ABELL.CheckState = Trim(Mid(F_L_line, 13))
            If InStr(F_L_line, "DSE_A = ") = 1 Then Catalog_Chooser.A.CheckState = Trim(Mid(F_L_line, 9))
            If InStr(F_L_line, "DSE_ARP = ") = 1 Then Catalog_Chooser.ARP.CheckState = Trim(Mid(F_L_line, 11))
            If InStr(F_L_line, "DSE_B = ") = 1 Then Catalog_Chooser.B.CheckState = Trim(Mid(F_L_line, 9))
            If InStr(F_L_line, "DSE_CED = ") = 1 Then Catalog_Chooser.CED.CheckState = Trim(Mid(F_L_line, 11))
            If InStr(F_L_line, "DSE_GUM = ") = 1 Then Catalog_Chooser.GUM.CheckState = Trim(Mid(F_L_line, 11))
            If InStr(F_L_line, "DSE_HCG = ") = 1 Then Catalog_Chooser.HCG.CheckState = Trim(Mid(F_L_line, 11))
            If InStr(F_L_line, "DSE_IC = ") = 1 Then Catalog_Chooser.IC.CheckState = Trim(Mid(F_L_line, 10))
            If InStr(F_L_line, "DSE_LBN = ") = 1 Then Catalog_Chooser.LBN.CheckState = Trim(Mid(F_L_line, 11))
            If InStr(F_L_line, "DSE_LDN = ") = 1 Then Catalog_Chooser.LDN.CheckState = Trim(Mid(F_L_line, 11))
            If InStr(F_L_line, "DSE_M = ") = 1 Then Catalog_Chooser.M.CheckState = Trim(Mid(F_L_line, 9))
            If InStr(F_L_line, "DSE_SNR = ") = 1 Then Catalog_Chooser.SNR.CheckState = Trim(Mid(F_L_line, 11))
            If InStr(F_L_line, "DSE_NGC = ") = 1 Then Catalog_Chooser.NGC.CheckState = Trim(Mid(F_L_line, 11))
            If InStr(F_L_line, "DSE_PAL = ") = 1 Then Catalog_Chooser.PAL.CheckState = Trim(Mid(F_L_line, 11))
            If InStr(F_L_line, "DSE_PK = ") = 1 Then Catalog_Chooser.PK.CheckState = Trim(Mid(F_L_line, 10))
            If InStr(F_L_line, "DSE_PNG = ") = 1 Then Catalog_Chooser.PNG.CheckState = Trim(Mid(F_L_line, 11))
            If InStr(F_L_line, "DSE_SH2 = ") = 1 Then Catalog_Chooser.SH2.CheckState = Trim(Mid(F_L_line, 11))
            If InStr(F_L_line, "DSE_VDB = ") = 1 Then Catalog_Chooser.VDB.CheckState = Trim(Mid(F_L_line, 11))
            ' Plate settings go to form-level fields and are converted to whatever types those
            ' fields declare.
            If InStr(F_L_line, "Plate_Scale = ") = 1 Then Plate_Scale = Trim(Mid(F_L_line, 15))
            If InStr(F_L_line, "Plate_Expansion = ") = 1 Then Plate_Expansion = Trim(Mid(F_L_line, 19))
            If InStr(F_L_line, "Plate_Catalog = ") = 1 Then Plate_Catalog = Trim(Mid(F_L_line, 17))
            If InStr(F_L_line, "Plate_Image = ") = 1 Then Plate_Image = Trim(Mid(F_L_line, 15))

            ' The trimmed text is converted implicitly to the type of each control's Value
            ' property, under the en-US culture.
            If InStr(F_L_line, "Focal_Length = ") = 1 Then FOV_Calc.Focal_Length.Value = Trim(Mid(F_L_line, 16))
            If InStr(F_L_line, "Pixel_Size = ") = 1 Then FOV_Calc.Pixel_Size.Value = Trim(Mid(F_L_line, 14))

            If InStr(F_L_line, "NPixels_X = ") = 1 Then FOV_Calc.NPixels_X.Value = Trim(Mid(F_L_line, 13))
            If InStr(F_L_line, "NPixels_Y = ") = 1 Then FOV_Calc.NPixels_Y.Value = Trim(Mid(F_L_line, 13))
            ' The layout is fixed: five index characters at columns 9 to 13, then ") = ", then the
            ' value from column 18. For "Horizon(  045) = 12", the index reads as 45 and "12" is
            ' stored in Site_Horizon(45).
            If InStr(F_L_line, "Horizon(") = 1 Then
                ' The Double index is converted implicitly to an integer subscript. It must lie
                ' within Site_Horizon's bounds, or the assignment throws.
                FL_index = CDbl(Trim(Mid(F_L_line, 9, 5)))
                Site_Horizon(FL_index) = Trim(Mid(F_L_line, 18))
            End If
        End While
        Finally
        ' Closing inside Finally releases the file even when a conversion above throws partway
        ' through.
        file2.close()

        ' The culture is rebuilt from the saved name, so later formatting and parsing outside this
        ' method use the original culture again.
        Thread.CurrentThread.CurrentCulture = New CultureInfo(DaCulture)
        End Try

    End Sub
#End Region

End Class
End Namespace
