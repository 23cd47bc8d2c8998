Imports System.Windows.Forms
Imports System.IO
Namespace CCDNavigator
Partial Public Class Camera

    ' DIALOGUE BOX FOR NEW SETUPS AND EDITING

    ' ****************  BEGIN DECLARATIONS AND PROPERTIES   ****************
    ' Camera object definition
    Public CamName As String = "Default" ' (V47) Camera or setup name
    Public CamType As String = "CCD" ' (V47) Camera Type
    Public SeqType As String = "Staircase" ' (V41c) Sequence errors, users start at 3x3
    Public SeqCycles As Integer = 1 ' Sequence cycle
    Public Acquisition As String = "CCDAP"

    ' Guiding parameters
    ' Guiding mode and type is one of none, autoguide, photo, filter, file 
    ' Guiding preference is one of medium, faint
    ' Guiding sequence is any string of L,B,V,R, etc. with initial defaults to LRGB
    Public GuidingMode = "Unguided"
    Public GuidingPref As String = "Short"
    Public InitialSeries As String = "LRGB"
    Public Rotator As Boolean = False ' Camera has a Rotator attachment
    Public InitPA As Double = 0 ' Camera initial position in degrees, used in naming
    Public FilterCount As Integer = 10 ' Number of filters, used for Meridian Flips
    ''' <summary>
    ''' Magnitudes run backwards, so the bright reference (4) is a smaller number than the faint one
    ''' (12).
    ''' </summary>
    Public RefMagBright As Double = 4
    Public RefMagFaint As Double = 12
    ''' <summary>
    ''' VB arrays are declared by upper bound, so this holds indices 0 through 10; the ten filter
    ''' controls use 0 to 9.
    ''' </summary>
    Public Filter(10) As Filter_Class ' Each filter object from 0-9

    ' Image specific properties:
    Public FOVI As String = ""
    Public Radius As Double = 0
    Public Angle As Double = 0
    Public OffsetX As Double = 0
    Public OffsetY As Double = 0
    ''' <summary>
    ''' Created here so FOV is never Nothing on a new setup.
    ''' </summary>
    Public FOV As New FOV_Class
    Public Download1x1 As Double = 0
    Public Download2x2 As Double = 0
    Public Download3x3 As Double = 0

    ' A local block used just in this module
    Private GuiRadius As Double = 0 ' (V25.1.68)
    Private GuiAngle As Double = 0 ' (V25.1.68)
    Private GuiOffsetX As Double = 0 '(V25.1.68)
    Private GuiOffsetY As Double = 0 '(V25.1.68)

    ''' <summary>
    ''' These take the same upper bound as Filter, giving eleven entries per filter index.
    ''' </summary>
    Private SlotId(10) As Integer
    Private ElevPriority(10) As Integer
    Private BrtRefExp(10) As Double
    Private FntRefExp(10) As Double

    ' SkyX Specific definitions
    Public SkyChart As Object
    Public SkyFOVI As Object
    Public SkyScope As Object

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
End Namespace
