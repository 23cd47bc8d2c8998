' Holds the main window's shared state, and its constructor builds the window's controls. Folder
' and file paths are built from the program's startup folder and the user's Documents folder. Two
' sets of parallel arrays hold catalog rows, one prefixed Catalog_ and one prefixed DSE_, each
' with up to 30001 entries. Separate arrays with 21 slots hold saved target data. The integer
' fields give names to index and mode values. Every field initializer runs, in the order written,
' each time Form1 is constructed.
Imports System.Drawing.Printing
Imports SyD.Shareware.Registration

Namespace WindowsApplication1
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' VB runs the field initializers below after the base constructor and before
    ''' InitializeComponent. So DSS_Loc and the SIMBAD values are read before this form's own
    ''' controls exist.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    '########################################################################################
    '#############################  DECLARE GENERAL VARIABLES ###############################
    '########################################################################################

    Public ApVersion = My.Application.Info.Version.Major.ToString & "." & My.Application.Info.Version.Minor.ToString & "." & My.Application.Info.Version.Build.ToString

    ''' <summary>
    ''' Has no trailing separator, so each path built from it adds its own "\" at the start.
    ''' </summary>
    Public Resources_Folder = Application.StartupPath & "\Resources"
    Public AIC_File = Resources_Folder + "\The Advanced Imager Catalog"
    Public DSE_File = Resources_Folder + "\The Deep Sky Explorer Catalog"
    Public Thumbnail_Folder = Resources_Folder + "\Thumbnails"
    Public Help_File = Resources_Folder + "\CCDNavigator-Help.chm"

    ''' <summary>
    ''' Per-user Documents folder. Settings, session plans and the DSS cache all go under a fixed
    ''' subfolder of it, so each Windows user gets separate files.
    ''' </summary>
    Public MyDocs_Folder = System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyDocuments)

    Public Settings_Folder = MyDocs_Folder + "\BelveLix\CCDNavigator\Settings"
    Public Session_Plan_Folder = MyDocs_Folder + "\BelveLix\CCDNavigator\Session Plans"
    Public DSS_Folder = MyDocs_Folder + "\BelveLix\CCDNavigator\DSS Cache"
    Public Settings_File = Settings_Folder + "\Profile.cfg"
    Public MyTargets_File = Session_Plan_Folder + "\MyTargets.txt"

    ''' <summary>
    ''' An untyped array with 361 slots, indices 0 through 360.
    ''' </summary>
    Public Site_Horizon(360)
    ''' <summary>
    ''' Starts True, so a freshly opened window has no unsaved plan.
    ''' </summary>
    Public Plan_Saved As Boolean = True

    Public Plan_Override As CheckState = CheckState.Unchecked

    '########################################################################################
    '############################  DECLARE CATALOG VARIABLES ################################
    '########################################################################################
    Public Catalog_ID(30000)
    ''' <summary>
    ''' These arrays are parallel: one index refers to the same catalog entry in each. Every array
    ''' is sized 30000, which gives indices 0 to 30000 (30001 slots). They are untyped, so they hold
    ''' Object values that start as Nothing.
    ''' </summary>
    Public Catalog_Aliases(30000)
    Public Catalog_RA(30000)
    Public Catalog_DC(30000)
    Public Catalog_RAX(30000)
    Public Catalog_DCX(30000)
    Public Catalog_Size(30000)
    Public Catalog_Mag(30000)
    Public Catalog_GuideStar_Name(30000)
    Public Catalog_Guidestar_Mag(30000)
    Public Catalog_Guidestar_Class(30000)
    Public Catalog_Angle(30000)
    Public Catalog_Type(30000)
    Public Catalog_From(30000)
    Public Catalog_Transit(30000)
    Public Catalog_Until(30000)
    Public Catalog_Start(30000)
    Public Catalog_Duration(30000)
    ''' <summary>
    ''' Two-dimensional: 30001 rows by 6 columns (column indices 0 to 5).
    ''' </summary>
    Public Catalog_LRGBH(30000, 5)
    Public Catalog_Sequence_Type(30000)
    Public Catalog_Zero_Alloc(30000)
    Public Catalog_L_Fltr(30000)
    Public Catalog_R_Fltr(30000)
    Public Catalog_G_Fltr(30000)
    Public Catalog_B_Fltr(30000)
    Public Catalog_H_Fltr(30000)
    ''' <summary>
    ''' These are typed as Color, so each element starts as Color.Empty rather than Nothing.
    ''' </summary>
    Public Catalog_L_Fltr_Color(30000) As System.Drawing.Color
    Public Catalog_R_Fltr_Color(30000) As System.Drawing.Color
    Public Catalog_G_Fltr_Color(30000) As System.Drawing.Color
    Public Catalog_H_Fltr_Color(30000) As System.Drawing.Color
    Public Catalog_B_Fltr_Color(30000) As System.Drawing.Color
    Public Catalog_L_Bin(30000)
    Public Catalog_RGB_Bin(30000)
    Public Catalog_H_Bin(30000)
    Public Catalog_L_Secs(30000)
    Public Catalog_R_Secs(30000)
    Public Catalog_G_Secs(30000)
    Public Catalog_B_Secs(30000)
    Public Catalog_H_Secs(30000)
    ''' <summary>
    ''' 30001 rows by 4 columns (column indices 0 to 3).
    ''' </summary>
    Public Catalog_Dnld(30000, 3)
    Public Catalog_Overhead(30000)
    Public Catalog_N_Cycles(30000)
    Public Catalog_Gunlist(30000)
    Public Catalog_Credit(30000)
    Public Catalog_Image(30000)
    Public Catalog_Checked(30000)
    Public Catalog_MoonDist(30000)

    Public DSE_Header As String = ""
    ''' <summary>
    ''' A second set of parallel arrays with the same 30001-slot capacity, kept separate from the
    ''' Catalog_ arrays.
    ''' </summary>
    Public DSE_ID(30000)
    Public DSE_RA(30000)
    Public DSE_DC(30000)
    Public DSE_RAX(30000)
    Public DSE_DCX(30000)
    Public DSE_Size(30000)
    Public DSE_Mag(30000)
    Public DSE_Type(30000)
    Public DSE_Name(30000)
    Public DSE_Credit(30000)
    Public DSE_Image(30000)

    '########################################################################################
    '#######################  DECLARE SESSION SETTING VARIABLES #############################
    '########################################################################################
    Public Target_List(30000)
    Public Camera As New Camera_Obj
    Public Zero_Alloc As CheckState = CheckState.Unchecked
    ''' <summary>
    ''' An untyped field set to 100. The S_Target array below reads it when it is created, giving
    ''' 101 slots. Changing it later does not resize that array.
    ''' </summary>
    Public Max_Targets = 100
    Public Session As New Session_Class

    '########################################################################################
    '##################  DECLARE VARIABLES TO SAVE TARGET SETTINGS ##########################
    '########################################################################################
    Public S_Target(Max_Targets) As S_Target_Class

    '########################################################################################
    '################### DECLARE VARIABLES TO STORE TARGET FOVs #############################
    '########################################################################################
    Public FOV_Active As Integer = 0
    ''' <summary>
    ''' Two groups of values share these numbers. Active through Scale (0 to 5) are positions within
    ''' one FOV record, while Off and On are the values stored there. Because 0 means Active, Off
    ''' and Screen alike, the meaning depends on where the value is used.
    ''' </summary>
    Public FOV_Angle As Integer = 1
    Public FOV_Reference As Integer = 2
    Public FOV_EW_Offset As Integer = 3
    Public FOV_NS_Offset As Integer = 4
    Public FOV_Scale As Integer = 5
    Public FOV_Off As Integer = 0
    Public FOV_On As Integer = 1
    ''' <summary>
    ''' Reference values: Screen, Equatorial, Scope and Scope_Mask, numbered 0 to 3.
    ''' </summary>
    Public FOV_Screen As Integer = 0
    Public FOV_Equatorial As Integer = 1
    Public FOV_Scope As Integer = 2
    Public FOV_Scope_Mask As Integer = 3
    '########################################################################################
    '#############################  DECLARE HOROSCOPE VARIABLES #############################
    '########################################################################################
    Public Chart_Display_Mode = 10
    ''' <summary>
    ''' Orientation values for the chart, numbered 0 and 1.
    ''' </summary>
    Public Chart_Zenith_Up As Integer = 0
    Public Chart_Pole_Up As Integer = 1
    '########################################################################################
    '##################### DECLARE VARIABLES USED BY ALL TARGETS ############################
    '########################################################################################
    Public Recalc_All As Boolean = True

    Public Guidestar_Export As Boolean = False

    '########################################################################################
    '###########################  DECLARE SAVED TARGET DATA VARIABLES #######################
    '########################################################################################
    Public Save_ID(20)
    ''' <summary>
    ''' These mirror the per-target Catalog_ fields with room for 21 entries (indices 0 to 20).
    ''' Two-dimensional ones keep the same column counts as their Catalog_ counterparts.
    ''' </summary>
    Public Save_RA(20)
    Public Save_DC(20)
    Public Save_Guidestar_Name(20)
    Public Save_Guidestar_Mag(20)
    Public Save_Guidestar_Class(20)
    Public Save_Angle(20)
    Public Save_LRGBH(20, 5)
    Public Save_Sequence_Type(20)
    Public Save_L_Fltr(20)
    Public Save_R_Fltr(20)
    Public Save_G_Fltr(20)
    Public Save_B_Fltr(20)
    Public Save_H_Fltr(20)
    Public Save_L_Bin(20)
    Public Save_RGB_Bin(20)
    Public Save_H_Bin(20)
    Public Save_L_Secs(20)
    Public Save_R_Secs(20)
    Public Save_G_Secs(20)
    Public Save_B_Secs(20)
    Public Save_H_Secs(20)
    Public Save_Dnld(20, 3)
    Public Save_Overhead(20)
    Public Save_N_Cycles(20)

    '########################################################################################
    '#############################  DECLARE FORM LOCATIONS ##################################
    '########################################################################################
    Public DSS_Loc As Point = DSS_GUI.Location

    ''' <summary>
    ''' Position and size are copied once, when Form1 is constructed. Later moves of that window are
    ''' not reflected here unless something else writes these fields.
    ''' </summary>
    Public SIMBAD_Loc As Point = Simbad_View.Location
    Public SIMBAD_Size As Size = Simbad_View.Size

End Class
End Namespace
