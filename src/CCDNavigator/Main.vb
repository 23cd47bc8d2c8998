' Declares the application's main window as a partial Windows Forms class: the controls it holds,
' how it is disposed, and the settings and paths that the rest of the class reads. A 5 by 5 grid
' of numbered picture boxes with matching labels sits beside sort buttons, page navigation
' controls, file dialogs and a menu strip, all declared WithEvents so handlers can attach with
' Handles clauses. Field initializers run in declaration order, which is why the folder paths, the
' cascade array and its pane bounds come after the values they are built from. Four automation
' objects are held late-bound, and the display colors are kept in public fields that can be
' replaced at run time.
Imports System.Drawing.Text
Imports System.Object
Imports System.Environment
Imports System.Math
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ToolBar
Imports System.Drawing.Drawing2D
Imports System.Security
Imports System.Security.Cryptography

Namespace CCDNavigator
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    'Usage: CCDNavigator {|<profile>.ccdn|<findtarget>}

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base Form is disposed even if disposing the component
        ' container throws; when disposing is False, as on a finalizer pass, only the base call
        ' runs and the managed components are left alone.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each numbered PictureBox has a Label of the same number, and 25 pairs are declared in all,
    ''' equal to NRows times NCols at their defaults of 5 by 5.
    ''' </summary>
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents PictureBox15 As System.Windows.Forms.PictureBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents PictureBox16 As System.Windows.Forms.PictureBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents PictureBox17 As System.Windows.Forms.PictureBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents PictureBox18 As System.Windows.Forms.PictureBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents PictureBox19 As System.Windows.Forms.PictureBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents PictureBox20 As System.Windows.Forms.PictureBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents ListStatus As System.Windows.Forms.Label
    Friend WithEvents RowLast As System.Windows.Forms.Button
    Friend WithEvents RowFirst As System.Windows.Forms.Button
    Friend WithEvents PageControl As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents SortByAvailability As System.Windows.Forms.Button
    Friend WithEvents SortByID As System.Windows.Forms.Button
    Friend WithEvents SortByPrecedence As System.Windows.Forms.Button
    ''' <summary>
    ''' Pairs 21 to 25 are declared after the sort buttons but continue the same numbered series as
    ''' pairs 1 to 20.
    ''' </summary>
    Friend WithEvents PictureBox21 As System.Windows.Forms.PictureBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents PictureBox22 As System.Windows.Forms.PictureBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents PictureBox23 As System.Windows.Forms.PictureBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents PictureBox24 As System.Windows.Forms.PictureBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents PictureBox25 As System.Windows.Forms.PictureBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents SortBySize As System.Windows.Forms.Button
    Friend WithEvents PageStatus As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents SortByTransit As System.Windows.Forms.Button
    Friend WithEvents FileMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoadProfile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveProfileAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ObservatoryMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CameraMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CriteriaMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SessionMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnnualDarkCycleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutCCDNavigatorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents SaveProfileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AutoUpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PagePosn As System.Windows.Forms.HScrollBar
    Friend WithEvents FindToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetThumbsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MakeColorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

#Region "                 Constants and Variables"

    Public ApVersion As String = My.Application.Info.Version.Major.ToString() + "." _
                               + My.Application.Info.Version.Minor.ToString() + "." _
                               + My.Application.Info.Version.Build.ToString()

    Public Registration As String = "Unlicensed * For Evaluation Only *"

    Public PhotoCountAIC As Integer = 582
    Public PhotoCountDSE As Integer = 27623

    Public NCascade As Integer = 10
    ''' <summary>
    ''' VB sizes arrays by upper bound, so Cascade(NCascade) has 11 slots, indices 0 to 10, with
    ''' untyped Object elements; it is sized from NCascade once, when the field initializers run,
    ''' and a later change to NCascade does not resize it.
    ''' </summary>
    Public Cascade(NCascade) As Object
    Public NextPane As Integer = 0
    ''' <summary>
    ''' With NCascade at 10 this gives 9, while NextPane starts at 0; both are computed once at
    ''' construction and do not follow later changes to NCascade.
    ''' </summary>
    Public LastPane As Integer = NCascade - 1

    Public Folder_MyDocs As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal)
    ''' <summary>
    ''' StartupPath has no trailing separator, so one is added here, and HelpFile relies on it to
    ''' place the help file next to the executable.
    ''' </summary>
    Public Folder_Programs As String = Application.StartupPath + "\"

    ''' <summary>
    ''' Every folder path ends in a backslash so a file name can be appended directly, and each is
    ''' built from a path declared above it; because initializers run top to bottom, moving a line
    ''' above its source would build the path from an unset value. Folder_Profiles, for example, is
    ''' the Documents folder followed by the two fixed subfolders and then Profiles\. These are only
    ''' strings; nothing here creates the folders.
    ''' </summary>
    Public Folder_Navigator As String = Folder_MyDocs + "\BelveLix\CCDNavigator2\"
    Public Folder_Profiles As String = Folder_Navigator + "Profiles\"
    Public Folder_Sites As String = Folder_Navigator + "Sites\"
    Public Folder_Cameras As String = Folder_Navigator + "Cameras\"
    Public Folder_Catalogs As String = Folder_Navigator + "Catalogs\"
    Public Photos_AIC As String = Folder_Catalogs + "AIC Thumbnails\"
    Public Photos_DSE As String = Folder_Catalogs + "DSE Thumbnails\"

    Public Folder_Sessions As String = Folder_Navigator + "Sessions\"
    Public Folder_Targets As String = Folder_Navigator + "Targets\"
    Public Folder_Updates As String = Folder_Navigator + "Updates\"

    Public HelpFile As String = Folder_Programs + "CCDNavigator2-Help.chm"

    ''' <summary>
    ''' Declared without an As clause, so each of these four fields is an Object bound late: member
    ''' calls on it are resolved at run time, and it stays Nothing until something assigns it.
    ''' </summary>
    Public Sky6Chart            'TheSky6 Object

    Public Sky6Scope            'TheSky6 Object

    Public Sky6Utils           'TheSky6 Object

    Public Sky6FOVI             'TheSky6 Utility Object for FOV Indicator
    ''' <summary>
    ''' Objects is already a new Catalog instance when the constructor body runs, because field
    ''' initializers execute before it.
    ''' </summary>
    Public Objects As New Catalog


    ''' <summary>
    ''' These three are private to the form; together they give the 5 by 5 grid, and TargetRow
    ''' starts at the first row, 0.
    ''' </summary>
    Dim NRows As Integer = 5
    Dim NCols As Integer = 5
    Dim TargetRow As Integer = 0
    Public ProfileName As String = ""
    Public StartX As Integer = 0
    Public StartY As Integer = 0
    Public SaveFileFolder As String = ""
    Public CheckVersion As Boolean = True

#Region "                 Default Color Schema (Light)"

    ''' <summary>
    ''' Like the other color fields, this has no As clause, so the Color is boxed in an Object field
    ''' and assigning it to a Color property depends on late-bound conversion.
    ''' </summary>
    Public NormalColor = Color.FromKnownColor(KnownColor.Control)   'in Windows 7 not white
    Public HiLiteColor = Color.Yellow
    Public ButtonColor = Color.GhostWhite
    Public ButtonHiLite = Color.Yellow

#End Region

#End Region

    ''' <summary>
    ''' Shared, so a single event serves every instance of the form, and handlers are attached with
    ''' AddHandler on the class rather than on one window.
    ''' </summary>
    Public Shared Event ApplicationExit As System.EventHandler

    ''' <summary>
    ''' Both start at neutral values, False and an empty string, each time a new form is created.
    ''' </summary>
    Public IsHacker As Boolean = False
    Public FindString As String = ""
End Class
End Namespace
