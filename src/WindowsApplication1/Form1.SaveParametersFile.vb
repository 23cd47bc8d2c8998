Option Strict Off
Option Explicit On

Namespace WindowsApplication1
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Name is untyped and is used only as the path given to OpenTextFile.
    ''' </summary>
    Public Sub Save_Parameters_File(ByVal Name)
        'Saves the Camera Parameters to text file
        Dim I
        ' Only the culture's name is kept, in the shared DaCulture field, and a new CultureInfo is
        ' rebuilt from it at the end.
        DaCulture = System.Globalization.CultureInfo.CurrentCulture.ToString 'get current culture string
        ' FormatNumber, the & conversions and ToShortDateString all follow the thread culture, so
        ' en-US makes every number use a period for decimals whatever the user's regional
        ' settings. Grouping follows the same culture, so 1234.56 at one decimal becomes 1,234.6.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US") 'Change current culture to en-US for outputs with period (.) separator)
        Dim L_File

        ' With the FileSystemObject arguments, mode 2 opens for writing and replaces any existing
        ' contents, and the true third argument creates the file if it does not exist.
        L_File = oFS.OpenTextFile(Name, 2, 1)
        ' The first two lines are free text without an "=" separator, unlike every settings line
        ' that follows.
        L_File.writeline("CCDNavigator vers " + ApVersion)
        ' The two values are joined with nothing between them.
        L_File.writeline(RegisteredStatus + RegisteredTo)
        ' Under en-US the short date comes out month first, such as 3/7/2024.
        L_File.writeline("Session Date = " & Session_Date.ToShortDateString)
        L_File.Writeline("Plan_Path = " + Session_Plan_Folder)
        ' The stored value is multiplied by 24 before writing, so 0.125 is written as 3.0.
        L_File.Writeline("Min_Availability = " & FormatNumber(24 * Filter_Min_Duration, 1))
        L_File.writeline("Size = " & FormatNumber(Filter_Size, 1))
        L_File.writeline("MaxSize = " & FormatNumber(Filter_MaxSize, 1))
        L_File.writeline("Elevation = " & FormatNumber(Filter_Elevation, 1))
        L_File.writeline("Mag = " & FormatNumber(Filter_Mag, 1))
        L_File.writeline("Latitude = " & FormatNumber(Site_Latitude, 6))
        L_File.writeline("Longitude = " & FormatNumber(Site_Longitude, 6))
        L_File.writeline("Altitude = " & FormatNumber(Site_Altitude, 1))
        ' With zero decimals the value is rounded to a whole number.
        L_File.writeline("TimeZone = " & FormatNumber(Site_TimeZone, 0))
        L_File.writeline("DST_Used = " & Site_DST_Used)
        L_File.writeline("Planetarium = " + Site_Planetarium)
        L_File.writeline("Acquisition = " + Site_Acquisition)
        L_File.writeline("Twilight_Angle = " & FormatNumber(Site_Twilight, 0))
        L_File.writeline("Camera_Name = " + Camera.Name)
        ' Both values share one line, such as "FOV = 30 x 20", each rounded to a whole number.
        L_File.writeline("FOV = " & FormatNumber(Camera.X_FOV, 0) & " x " & FormatNumber(Camera.Y_FOV, 0))
        L_File.writeline("Camera_Angle = " & FormatNumber(Camera.Def_Ang, 0))
        L_File.writeline("Bin_L = " & Camera.L_Bin)
        L_File.writeline("Bin_RGB = " & Camera.RGB_Bin)
        L_File.writeline("Bin_H = " & Camera.H_Bin)
        L_File.Writeline("Sequence_Type = " + Camera.Sequence_Type)
        L_File.writeline("ZERO_Alloc = " & Camera.Zero_Alloc)
        ' Filter names are read straight from the Text of the Fltr_Choose controls, not from
        ' stored fields.
        L_File.writeline("Filter_0 = " & Fltr_Choose.Filter_0.Text)
        L_File.writeline("Filter_1 = " & Fltr_Choose.Filter_1.Text)
        L_File.writeline("Filter_2 = " & Fltr_Choose.Filter_2.Text)
        L_File.writeline("Filter_3 = " & Fltr_Choose.Filter_3.Text)
        L_File.writeline("Filter_4 = " & Fltr_Choose.Filter_4.Text)
        L_File.writeline("Filter_5 = " & Fltr_Choose.Filter_5.Text)
        L_File.writeline("Filter_6 = " & Fltr_Choose.Filter_6.Text)
        L_File.writeline("Filter_7 = " & Fltr_Choose.Filter_7.Text)
        L_File.writeline("Filter_8 = " & Fltr_Choose.Filter_8.Text)
        L_File.writeline("Filter_9 = " & Fltr_Choose.Filter_9.Text)
        L_File.writeline("Guide_Preference = " & Guider_Menu.Guide_Preference.Text)
        ' The guider reference values come from the Value of the Guider_Menu controls. Magnitudes
        ' keep one decimal and the per-filter values below keep two.
        L_File.writeline("Ref_1_Mag = " & FormatNumber(Guider_Menu.Ref_1_Mag.Value, 1))
        L_File.writeline("Ref_2_Mag = " & FormatNumber(Guider_Menu.Ref_2_Mag.Value, 1))
        L_File.writeline("Ref_1_Fltr_0 = " & FormatNumber(Guider_Menu.Ref_1_Fltr_0.Value, 2))
        L_File.writeline("Ref_1_Fltr_1 = " & FormatNumber(Guider_Menu.Ref_1_Fltr_1.Value, 2))
        L_File.writeline("Ref_1_Fltr_2 = " & FormatNumber(Guider_Menu.Ref_1_Fltr_2.Value, 2))
        L_File.writeline("Ref_1_Fltr_3 = " & FormatNumber(Guider_Menu.Ref_1_Fltr_3.Value, 2))
        L_File.writeline("Ref_1_Fltr_4 = " & FormatNumber(Guider_Menu.Ref_1_Fltr_4.Value, 2))
        L_File.writeline("Ref_1_Fltr_5 = " & FormatNumber(Guider_Menu.Ref_1_Fltr_5.Value, 2))
        L_File.writeline("Ref_1_Fltr_6 = " & FormatNumber(Guider_Menu.Ref_1_Fltr_6.Value, 2))
        L_File.writeline("Ref_1_Fltr_7 = " & FormatNumber(Guider_Menu.Ref_1_Fltr_7.Value, 2))
        L_File.writeline("Ref_1_Fltr_8 = " & FormatNumber(Guider_Menu.Ref_1_Fltr_8.Value, 2))
        L_File.writeline("Ref_1_Fltr_9 = " & FormatNumber(Guider_Menu.Ref_1_Fltr_9.Value, 2))
        L_File.writeline("Ref_2_Fltr_0 = " & FormatNumber(Guider_Menu.Ref_2_Fltr_0.Value, 2))
        L_File.writeline("Ref_2_Fltr_1 = " & FormatNumber(Guider_Menu.Ref_2_Fltr_1.Value, 2))
        L_File.writeline("Ref_2_Fltr_2 = " & FormatNumber(Guider_Menu.Ref_2_Fltr_2.Value, 2))
        L_File.writeline("Ref_2_Fltr_3 = " & FormatNumber(Guider_Menu.Ref_2_Fltr_3.Value, 2))
        L_File.writeline("Ref_2_Fltr_4 = " & FormatNumber(Guider_Menu.Ref_2_Fltr_4.Value, 2))
        L_File.writeline("Ref_2_Fltr_5 = " & FormatNumber(Guider_Menu.Ref_2_Fltr_5.Value, 2))
        L_File.writeline("Ref_2_Fltr_6 = " & FormatNumber(Guider_Menu.Ref_2_Fltr_6.Value, 2))
        L_File.writeline("Ref_2_Fltr_7 = " & FormatNumber(Guider_Menu.Ref_2_Fltr_7.Value, 2))
        L_File.writeline("Ref_2_Fltr_8 = " & FormatNumber(Guider_Menu.Ref_2_Fltr_8.Value, 2))
        L_File.writeline("Ref_2_Fltr_9 = " & FormatNumber(Guider_Menu.Ref_2_Fltr_9.Value, 2))
        ' These use + rather than &, so they rely on each Camera field already being text.
        L_File.writeline("Filter_L = " + Camera.L_Fltr)
        L_File.writeline("Filter_R = " + Camera.R_Fltr)
        L_File.writeline("Filter_G = " + Camera.G_Fltr)
        L_File.writeline("Filter_B = " + Camera.B_Fltr)
        L_File.writeline("Filter_H = " + Camera.H_Fltr)
        ' Exposure seconds are rounded to whole numbers.
        L_File.writeline("L_Secs = " & FormatNumber(Camera.L_Secs, 0))
        L_File.writeline("R_Secs = " & FormatNumber(Camera.R_Secs, 0))
        L_File.writeline("G_Secs = " & FormatNumber(Camera.G_Secs, 0))
        L_File.writeline("B_Secs = " & FormatNumber(Camera.B_Secs, 0))
        L_File.writeline("H_Secs = " & FormatNumber(Camera.H_Secs, 0))
        ' Dnld elements 0, 1 and 2 are written under the 1x1, 2x2 and 3x3 labels respectively.
        L_File.Writeline("Download 1x1 = " & FormatNumber(Camera.Dnld(0), 1))
        L_File.Writeline("Download 2x2 = " & FormatNumber(Camera.Dnld(1), 1))
        L_File.Writeline("Download 3x3 = " & FormatNumber(Camera.Dnld(2), 1))
        L_File.writeline("Overhead = " & FormatNumber(Camera.Overhead, 1))
        L_File.writeline("Guider_Offset = " & FormatNumber(Camera.Guider_Offset, 1))
        L_File.writeline("Guider_Angle = " & FormatNumber(Camera.Guider_Angle, 1))
        ' Checked is a Boolean and is written as True or False.
        L_File.writeline("AIC Catalog = " & Catalog_Chooser.RB_AIC.Checked)
        ' CheckState is an enumeration, and & writes its numeric value: 0 for unchecked, 1 for
        ' checked, 2 for indeterminate.
        L_File.writeline("DSE_ABELL = " & Catalog_Chooser.ABELL.CheckState)
        L_File.writeline("DSE_A = " & Catalog_Chooser.A.CheckState)
        L_File.writeline("DSE_ARP = " & Catalog_Chooser.ARP.CheckState)
        L_File.writeline("DSE_B = " & Catalog_Chooser.B.CheckState)
        L_File.writeline("DSE_CED = " & Catalog_Chooser.CED.CheckState)
        L_File.writeline("DSE_GUM = " & Catalog_Chooser.GUM.CheckState)
        L_File.writeline("DSE_HCG = " & Catalog_Chooser.HCG.CheckState)
        L_File.writeline("DSE_IC = " & Catalog_Chooser.IC.CheckState)
        L_File.writeline("DSE_LBN = " & Catalog_Chooser.LBN.CheckState)
        L_File.writeline("DSE_LDN = " & Catalog_Chooser.LDN.CheckState)
        L_File.writeline("DSE_M = " & Catalog_Chooser.M.CheckState)
        L_File.writeline("DSE_SNR = " & Catalog_Chooser.SNR.CheckState)
        L_File.writeline("DSE_NGC = " & Catalog_Chooser.NGC.CheckState)
        L_File.writeline("DSE_PAL = " & Catalog_Chooser.PAL.CheckState)
        L_File.writeline("DSE_PK = " & Catalog_Chooser.PK.CheckState)
        L_File.writeline("DSE_PNG = " & Catalog_Chooser.PNG.CheckState)
        L_File.writeline("DSE_SH2 = " & Catalog_Chooser.SH2.CheckState)
        L_File.writeline("DSE_VDB = " & Catalog_Chooser.VDB.CheckState)
        ' These values skip FormatNumber, so they are written at full precision without digit
        ' grouping.
        L_File.writeline("Focal_Length = " & FOV_Calc.Focal_Length.Value)
        L_File.writeline("Pixel_Size = " & FOV_Calc.Pixel_Size.Value)
        L_File.writeline("NPixels_X = " & FOV_Calc.NPixels_X.Value)
        L_File.writeline("NPixels_Y = " & FOV_Calc.NPixels_Y.Value)
        ' Plate_Scale and Plate_Expansion are also written unformatted.
        L_File.writeline("Plate_Scale = " & Plate_Scale)
        L_File.writeline("Plate_Expansion = " & Plate_Expansion)
        L_File.writeline("Plate_Catalog = " + Plate_Catalog)
        L_File.writeline("Plate_Image = " + Plate_Image)

        ' One line is written per whole degree, 360 in all, so Site_Horizon needs indexes 0
        ' through 359.
        For I = 0 To 359
            L_File.writeline("Horizon(" + Printf(I, 3, 0) + ") = " + FormatNumber(Site_Horizon(I), 1))
        Next I

        ' Nothing is on disk for certain until Close runs, and the file stays open if any earlier
        ' line throws.
        L_File.close()
        ' The culture is reset only on this normal path, and it is rebuilt from the saved name.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(DaCulture)

    End Sub
End Class
End Namespace
