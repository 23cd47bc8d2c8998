' Maps between the three ways a filter is known on the Fltr_Choose form (its button Text, its
' BackColor, and its slot number 0 to 9), and loads hard-coded defaults into the filter limits,
' site, camera, catalog choices, plate-fit settings and horizon table. The three Find functions
' test all ten Filter_N controls in order without stopping early, so when two controls share a
' name or color the highest-numbered one wins. Each Find function shows a message box on a failed
' lookup and returns a marker value. Set_Defaults writes into shared fields and also into controls
' on the Catalog_Chooser and EZ_Guide_3 forms.
Imports System.Drawing.Drawing2D
Imports System.Math

Namespace WindowsApplication1
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Filter stuff
    'Site stuff
    Public Site_DST_Used, Site_TimeZone, Site_Planetarium, Site_Acquisition As Object
    'Plate fit stuff
    Public Plate_Catalog, Plate_Scale, Plate_Expansion, Plate_Image As Object
    'The camera

#Region " Find Filter "
    ''' <summary>
    ''' Fltr_Color must hold a Color, because CType from Object to Color throws InvalidCastException
    ''' for anything else. Every test runs, so if Filter_2 and Filter_7 both have a red BackColor, a
    ''' red input returns Filter_7's Text.
    ''' </summary>
    Public Function Find_Filter_Name(ByVal Fltr_Color As Object) As Object
        'Mode 0, find the name for a color
        'Note...  the color's are values here, not defaults or constants.
        Dim Fltr_Name As Object = ""
        If CType(Fltr_Color, Color) = Fltr_Choose.Filter_0.BackColor Then Fltr_Name = Fltr_Choose.Filter_0.Text
        If CType(Fltr_Color, Color) = Fltr_Choose.Filter_1.BackColor Then Fltr_Name = Fltr_Choose.Filter_1.Text
        If CType(Fltr_Color, Color) = Fltr_Choose.Filter_2.BackColor Then Fltr_Name = Fltr_Choose.Filter_2.Text
        If CType(Fltr_Color, Color) = Fltr_Choose.Filter_3.BackColor Then Fltr_Name = Fltr_Choose.Filter_3.Text
        If CType(Fltr_Color, Color) = Fltr_Choose.Filter_4.BackColor Then Fltr_Name = Fltr_Choose.Filter_4.Text
        If CType(Fltr_Color, Color) = Fltr_Choose.Filter_5.BackColor Then Fltr_Name = Fltr_Choose.Filter_5.Text
        If CType(Fltr_Color, Color) = Fltr_Choose.Filter_6.BackColor Then Fltr_Name = Fltr_Choose.Filter_6.Text
        If CType(Fltr_Color, Color) = Fltr_Choose.Filter_7.BackColor Then Fltr_Name = Fltr_Choose.Filter_7.Text
        If CType(Fltr_Color, Color) = Fltr_Choose.Filter_8.BackColor Then Fltr_Name = Fltr_Choose.Filter_8.Text
        If CType(Fltr_Color, Color) = Fltr_Choose.Filter_9.BackColor Then Fltr_Name = Fltr_Choose.Filter_9.Text
        ' An empty result is both the starting value and the failure marker. A matched filter
        ' whose Text is itself empty still brings up this message.
        If Fltr_Name = "" Then MsgBox("Find_Filter_Name can't find " & Fltr_Color.ToString)

        Find_Filter_Name = Fltr_Name
    End Function

    ''' <summary>
    ''' Compares against each button's Text with late-bound Object equality. It returns Color.Black
    ''' when no Text matches.
    ''' </summary>
    Public Function Find_Filter_Color(ByVal Fltr_Name As Object) As Object
        Dim Fltr_Color As Color = Color.Black
        If Fltr_Name = Fltr_Choose.Filter_0.Text Then Fltr_Color = Fltr_Choose.Filter_0.BackColor
        If Fltr_Name = Fltr_Choose.Filter_1.Text Then Fltr_Color = Fltr_Choose.Filter_1.BackColor
        If Fltr_Name = Fltr_Choose.Filter_2.Text Then Fltr_Color = Fltr_Choose.Filter_2.BackColor
        If Fltr_Name = Fltr_Choose.Filter_3.Text Then Fltr_Color = Fltr_Choose.Filter_3.BackColor
        If Fltr_Name = Fltr_Choose.Filter_4.Text Then Fltr_Color = Fltr_Choose.Filter_4.BackColor
        If Fltr_Name = Fltr_Choose.Filter_5.Text Then Fltr_Color = Fltr_Choose.Filter_5.BackColor
        If Fltr_Name = Fltr_Choose.Filter_6.Text Then Fltr_Color = Fltr_Choose.Filter_6.BackColor
        If Fltr_Name = Fltr_Choose.Filter_7.Text Then Fltr_Color = Fltr_Choose.Filter_7.BackColor
        If Fltr_Name = Fltr_Choose.Filter_8.Text Then Fltr_Color = Fltr_Choose.Filter_8.BackColor
        If Fltr_Name = Fltr_Choose.Filter_9.Text Then Fltr_Color = Fltr_Choose.Filter_9.BackColor
        ' Black is the failure marker here. A filter whose BackColor equals Color.Black shows the
        ' message even though it was found.
        If Fltr_Color = Color.Black Then MsgBox("Find_Filter_Color can't find " + Fltr_Name)

        Find_Filter_Color = Fltr_Color
    End Function

    ''' <summary>
    ''' Returns the slot number of the last Filter_N whose Text equals the name, or -1 when none
    ''' does. For example, if Filter_3 and Filter_5 both read "R", then "R" gives 5.
    ''' </summary>
    Public Function Find_Filter_Slot(ByVal Fltr_Name As Object) As Object
        'I added this to handle blank filters
        Dim Fltr_Slot As Object = -1
        If Fltr_Name = Fltr_Choose.Filter_0.Text Then Fltr_Slot = 0
        If Fltr_Name = Fltr_Choose.Filter_1.Text Then Fltr_Slot = 1
        If Fltr_Name = Fltr_Choose.Filter_2.Text Then Fltr_Slot = 2
        If Fltr_Name = Fltr_Choose.Filter_3.Text Then Fltr_Slot = 3
        If Fltr_Name = Fltr_Choose.Filter_4.Text Then Fltr_Slot = 4
        If Fltr_Name = Fltr_Choose.Filter_5.Text Then Fltr_Slot = 5
        If Fltr_Name = Fltr_Choose.Filter_6.Text Then Fltr_Slot = 6
        If Fltr_Name = Fltr_Choose.Filter_7.Text Then Fltr_Slot = 7
        If Fltr_Name = Fltr_Choose.Filter_8.Text Then Fltr_Slot = 8
        If Fltr_Name = Fltr_Choose.Filter_9.Text Then Fltr_Slot = 9
        If Fltr_Slot = -1 Then MsgBox("Find_Filter_Slot can't find " + Fltr_Name)
        Find_Filter_Slot = Fltr_Slot
    End Function

#End Region

#Region " Set_Defaults "
    ''' <summary>
    ''' Overwrites any values the fields and controls currently hold, with no check of what was
    ''' there.
    ''' </summary>
    Public Sub Set_Defaults()
        '       DEFAULTS

        Filter_Min_Duration = 1
        Filter_Elevation = 30
        Filter_Size = 10
        Filter_MaxSize = 999
        Filter_Mag = 99

        'Site_Holder
        Site_Latitude = 41.66067
        Site_Longitude = -77.82448
        Site_Altitude = 2100


        Site_DST_Used = True
        Site_TimeZone = -5
        Site_Twilight = -18
        Site_Planetarium = "None"
        Site_Acquisition = "CCDAP"

        'Camera_Holder
        Camera.Name = ""
        Camera.L_Bin = 1
        Camera.RGB_Bin = 2
        Camera.H_Bin = 2
        ' Exposure times are set in seconds. L, R, G and B get 10*60 = 600, and H gets 30*60 =
        ' 1800.
        Camera.L_Secs = 10 * 60
        Camera.R_Secs = 10 * 60
        Camera.G_Secs = 10 * 60
        Camera.B_Secs = 10 * 60
        Camera.H_Secs = 30 * 60
        ' Dnld(1) and Dnld(2) are derived from Dnld(0), divided by 4 and by 9. With 32 they come
        ' to 8 and about 3.56, so changing Dnld(0) alone rescales all three.
        Camera.Dnld(0) = 32.0
        Camera.Dnld(1) = Camera.Dnld(0) / 4
        Camera.Dnld(2) = Camera.Dnld(0) / 9
        Camera.Overhead = 15
        ' Find_Filter_Slot and Find_Filter_Color return their failure values for any of these
        ' names that no Filter_N button's Text matches.
        Camera.L_Fltr = "L"
        Camera.R_Fltr = "R"
        Camera.G_Fltr = "G"
        Camera.B_Fltr = "B"
        Camera.H_Fltr = "H"
        Camera.Sequence_Type = "Staircase"
        Camera.Zero_Alloc = CheckState.Unchecked
        Camera.Guider_Offset = 0
        Camera.Guider_Angle = 0
        Camera.X_FOV = 44
        Camera.Y_FOV = 30
        Camera.Def_Ang = 0

        'Catalog
        Catalog_Chooser.RB_AIC.Checked = True
        Catalog_Chooser.RB_DSE.Checked = False
        Catalog_Chooser.ABELL.CheckState = CheckState.Unchecked
        Catalog_Chooser.ARP.CheckState = CheckState.Unchecked
        Catalog_Chooser.A.CheckState = CheckState.Unchecked
        Catalog_Chooser.B.CheckState = CheckState.Unchecked
        Catalog_Chooser.CED.CheckState = CheckState.Unchecked
        Catalog_Chooser.GUM.CheckState = CheckState.Unchecked
        Catalog_Chooser.HCG.CheckState = CheckState.Unchecked
        Catalog_Chooser.IC.CheckState = CheckState.Unchecked
        Catalog_Chooser.LBN.CheckState = CheckState.Unchecked
        Catalog_Chooser.LDN.CheckState = CheckState.Unchecked
        Catalog_Chooser.M.CheckState = CheckState.Unchecked
        Catalog_Chooser.SNR.CheckState = CheckState.Unchecked
        Catalog_Chooser.NGC.CheckState = CheckState.Unchecked
        Catalog_Chooser.PAL.CheckState = CheckState.Unchecked
        Catalog_Chooser.PK.CheckState = CheckState.Unchecked
        Catalog_Chooser.PNG.CheckState = CheckState.Unchecked
        Catalog_Chooser.SH2.CheckState = CheckState.Unchecked
        Catalog_Chooser.VDB.CheckState = CheckState.Unchecked

        'Plate_Fit
        Plate_Catalog = MyDocs_Folder
        Plate_Scale = 1.0
        Plate_Expansion = 0.8
        Plate_Image = MyDocs_Folder
        ' Sets the 360 entries at indexes 0 to 359 to zero. Site_Horizon must hold at least 360
        ' elements, or the loop throws IndexOutOfRangeException.
        For I2 As Object = 0 To 359
            Site_Horizon(I2) = 0.0
        Next I2

        'EZ_Guide's setting for WxFinder.
        EZ_Guide_3.Get_FITS.Visible = True
        EZ_Guide_3.Get_FITS.Enabled = True
    End Sub
#End Region

End Class
End Namespace
