' Loads, saves and resets a Camera profile: Init puts every camera setting and the ten-entry
' Filter table back to fixed defaults, and the menu handlers move those settings to and from XML
' files in the cameras folder. Import always calls Init first, then fills the camera settings from
' the first table's row by column position and fills the filters from the second table in row
' order. Save and Save As both stop when no FOVI is chosen, and call UpdateProperties and Refresh
' before Export. Import switches the thread to en-US culture while reading and restores the saved
' culture on both its success and failure paths.
Option Explicit On

Namespace CCDNavigator
Partial Public Class Camera
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared, so one value serves every Camera instance; Init resets it to 15 and Import
    ''' overwrites it from column 23, so any form sees the change.
    ''' </summary>
    Public Shared Overhead As Double = 0

    ' optical    
    ' derived from options
    ' downloads

    Public Sub Init(ByVal CameraName As Object)

        ' Only the name comes from the caller; everything after this line is a fixed default.
        CamName = CameraName
        '
        ' default GUI values
        '
        CamType = "CCD"
        SeqType = "Staircase"
        SeqCycles = 1
        Acquisition = "CCDAP"
        GuidingMode = "Unguided"
        GuidingPref = "Medium"
        RefMagBright = 4
        RefMagFaint = 9
        InitialSeries = "LRGB"
        Rotator = False
        InitPA = 0
        '
        ' default optical values
        '
        FOVI = ""
        Radius = 0
        Angle = 0
        OffsetX = 0
        OffsetY = 0
        '
        ' default derived values
        '
        FilterCount = 5
        FOV.X = 30
        FOV.Y = 30
        '
        ' default download values
        '
        Download1x1 = 24
        Download2x2 = 6
        Download3x3 = 4
        '
        Overhead = 15
        '
        ' Filters
        '
        For i As Integer = 0 To 9
            ' Each pass stores a new Filter_Class object, so earlier filter objects are replaced
            ' rather than edited, and Import starts from clean defaults.
            Dim F As New Filter_Class

            Filter(i) = F
        Next
        '
        Filter(0).Slot = 1 '                                                              default slot numbers
        Filter(1).Slot = 2
        Filter(2).Slot = 3
        Filter(3).Slot = 4
        Filter(4).Slot = 5
        ' From index 5 on, slot number and array index differ: O3 at index 5 gets slot 8, while
        ' indices 6 and 7 get slots 6 and 7.
        Filter(5).Slot = 8
        Filter(6).Slot = 6
        Filter(7).Slot = 7
        Filter(8).Slot = 9
        Filter(9).Slot = 10
        Filter(0).Name = "L" '                                                            default filter names
        Filter(1).Name = "R"
        Filter(2).Name = "G"
        Filter(3).Name = "B"
        Filter(4).Name = "H"
        Filter(5).Name = "O3"
        Filter(6).Name = "S2"
        Filter(7).Name = "C"
        Filter(8).Name = "V"
        Filter(9).Name = "Hb"
        '
        Filter(0).Priority = 9
        Filter(1).Priority = 6
        Filter(2).Priority = 7
        Filter(3).Priority = 8
        Filter(4).Priority = 3
        Filter(5).Priority = 5
        Filter(6).Priority = 4
        Filter(7).Priority = 10
        Filter(8).Priority = 2
        Filter(9).Priority = 1
        '
        Filter(0).Hue = Color.LightGray
        Filter(1).Hue = Color.Red
        Filter(2).Hue = Color.MediumSeaGreen
        Filter(3).Hue = Color.CornflowerBlue
        Filter(4).Hue = Color.IndianRed
        Filter(5).Hue = Color.Aqua
        Filter(6).Hue = Color.Lime
        Filter(7).Hue = Color.White
        Filter(8).Hue = Color.Coral
        Filter(9).Hue = Color.MediumVioletRed
        '
        Filter(0).Secs = 600
        Filter(1).Secs = 600
        Filter(2).Secs = 600
        Filter(3).Secs = 600
        Filter(4).Secs = 1800
        Filter(5).Secs = 1800
        Filter(6).Secs = 1800
        Filter(7).Secs = 600
        Filter(8).Secs = 600
        Filter(9).Secs = 1800
        '
        Filter(0).Count = 0
        Filter(1).Count = 0
        Filter(2).Count = 0
        Filter(3).Count = 0
        Filter(4).Count = 0
        Filter(5).Count = 0
        Filter(6).Count = 0
        Filter(7).Count = 0
        Filter(8).Count = 0
        Filter(9).Count = 0
        '
        Filter(0).Bin = 1
        Filter(1).Bin = 2
        Filter(2).Bin = 2
        Filter(3).Bin = 2
        Filter(4).Bin = 2
        Filter(5).Bin = 2
        Filter(6).Bin = 2
        Filter(7).Bin = 1
        Filter(8).Bin = 2
        Filter(9).Bin = 2
        '
        Filter(0).RefExpBright = 1
        Filter(1).RefExpBright = 3
        Filter(2).RefExpBright = 3
        Filter(3).RefExpBright = 3
        Filter(4).RefExpBright = 5
        Filter(5).RefExpBright = 5
        Filter(6).RefExpBright = 5
        Filter(7).RefExpBright = 1
        Filter(8).RefExpBright = 1
        Filter(9).RefExpBright = 5
        '
        Filter(0).RefExpFaint = 10
        Filter(1).RefExpFaint = 15
        Filter(2).RefExpFaint = 15
        Filter(3).RefExpFaint = 15
        Filter(4).RefExpFaint = 15
        Filter(5).RefExpFaint = 15
        Filter(6).RefExpFaint = 15
        Filter(7).RefExpFaint = 10
        Filter(8).RefExpFaint = 10
        Filter(9).RefExpFaint = 15
    End Sub
    '
    Private Sub LoadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadToolStripMenuItem.Click
        '
        OpenFileDialog1.InitialDirectory = My.Forms.Main.Folder_Cameras
        OpenFileDialog1.Filter = "XML files|*.xml"
        ' Clearing FileName stops the dialog from offering the last chosen file.
        OpenFileDialog1.FileName = ""

        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Import returns False when the file cannot be read, so CameraSetup and Refresh run
            ' only after a successful load.
            If Import(OpenFileDialog1.FileName) = True Then
                CameraSetup()
                Refresh()
            End If
        End If
    End Sub
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        If GuiFOVI.Text = "" Then
            ' The popup is centred on the form: with the form at X=100, width 800 and a popup 300
            ' wide, X is 100 + 400 - 150 = 350.
            My.Forms.PopUp.Launch("You must choose and calibrate an FOVI", Location.X + Size.Width / 2 - My.Forms.PopUp.Size.Width / 2, Location.Y + Size.Height / 2 - My.Forms.PopUp.Size.Height / 2)
            Exit Sub
        End If
        UpdateProperties()
        Refresh()
        ' The path is a plain concatenation, so Folder_Cameras must end with a separator for the
        ' file to land inside that folder.
        If Export(My.Forms.Main.Folder_Cameras & CamName & ".xml") Then
            My.Forms.PopUp.Launch(CamName & " has been saved", Location.X + Size.Width / 2 - My.Forms.PopUp.Size.Width / 2, Location.Y + Size.Height / 2 - My.Forms.PopUp.Size.Height / 2)
        End If
    End Sub
    '
    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        If GuiFOVI.Text = "" Then
            My.Forms.PopUp.Launch("You must choose and calibrate an FOVI", Location.X + Size.Width / 2 - My.Forms.PopUp.Size.Width / 2, Location.Y + Size.Height / 2 - My.Forms.PopUp.Size.Height / 2)
            Exit Sub
        End If
        '
        SaveFileDialog1.InitialDirectory = My.Forms.Main.Folder_Cameras
        SaveFileDialog1.Filter = "XML files|*.xml"
        SaveFileDialog1.FileName = ""
        '
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Mid is 1-based and IndexOf is 0-based, so +2 starts just past the backslash: for
            ' "a\b", IndexOf gives 1 and Mid(..., 3) gives "b".
            Dim Filename As String = IO.Path.GetFileName(SaveFileDialog1.FileName)
            While Filename.IndexOf("\") > 0
                Filename = Mid(Filename, Filename.IndexOf("\") + 2)
            End While
            ' ".xml" found anywhere triggers removal of the last four characters, so "Scope.xml"
            ' becomes "Scope". The trimmed name sets the caption and popup text, while CamName
            ' stays unchanged.
            If InStr(Filename, ".xml") > 0 Then Filename = Mid(Filename, 1, Len(Filename) - 4)
            Text = Filename
            '
            UpdateProperties()
            Refresh()
            '
            If Export(SaveFileDialog1.FileName) Then
                My.Forms.PopUp.Launch(Filename & " has been saved", Location.X + Size.Width / 2 - My.Forms.PopUp.Size.Width / 2, Location.Y + Size.Height / 2 - My.Forms.PopUp.Size.Height / 2)
            End If
        End If
    End Sub
    '
    Function Import(ByVal XMLName) As Object
        Dim ds As DataSet
        ' The culture name is kept so it can be restored at both exits of this function.
        Dim CultureSave As String = System.Globalization.CultureInfo.CurrentCulture.ToString()
        ' With en-US in force, the implicit value conversions below read numbers the same way
        ' whatever the user's locale.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")
        ds = New DataSet

        ' Takes the name from the file while resetting all other values, so the popup below can name the
        ' profile that failed.
        Init(System.IO.Path.GetFileNameWithoutExtension(CStr(XMLName)))

        Try
            ' ReadSchema uses the schema written inside the file, so columns come back with the
            ' types they were saved with.
            ds.ReadXml(XMLName, XmlReadMode.ReadSchema)
        Catch ex As Exception
            System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(CultureSave)
            ' The popup is skipped when the failing file is the Default profile itself.
            If CamName <> "Default" Then
                My.Forms.PopUp.Launch("Cannot load camera object " & CamName, Location.X + Size.Width / 2 - My.Forms.PopUp.Size.Width / 2, Location.Y + Size.Height / 2 - My.Forms.PopUp.Size.Height / 2)
            End If
            Init("Default")
            ' After a failed read, the settings are reset to defaults and Default.xml is
            ' rewritten, so a missing or unreadable default profile is recreated.
            Export(My.Forms.Main.Folder_Cameras & "Default.xml")
            Return (False)
        End Try

        ' Columns are read by position 0 to 23, not by name, so the saved column order must match;
        ' if there are several rows, the last one wins.
        For Each r As DataRow In ds.Tables(0).Rows
            CamName = r(0)
            CamType = r(1)
            SeqType = r(2)
            SeqCycles = r(3)
            Acquisition = r(4)
            GuidingMode = r(5)
            GuidingPref = r(6)
            RefMagBright = r(7)
            RefMagFaint = r(8)
            InitialSeries = r(9)
            Rotator = r(10)
            InitPA = r(11)
            FOVI = r(12)
            Radius = r(13)
            Angle = r(14)
            OffsetX = r(15)
            OffsetY = r(16)
            FilterCount = r(17)
            FOV.X = r(18)
            FOV.Y = r(19)
            Download1x1 = r(20)
            Download2x2 = r(21)
            Download3x3 = r(22)
            Overhead = r(23)
        Next

        Dim i = 0
        ' Rows fill Filter(0), Filter(1) and so on in file order; with fewer rows, the remaining
        ' filters keep Init's defaults, and a row past the array bound would throw.
        For Each r As DataRow In ds.Tables(1).Rows
            Filter(i).Slot = r(0)
            Filter(i).Name = r(1)
            ' Colours are stored as HTML colour strings such as "Red" or "#FF0000" and converted
            ' back here.
            Filter(i).Hue = ColorTranslator.FromHtml(r(2))
            Filter(i).Priority = r(3)
            Filter(i).Secs = r(4)
            Filter(i).Count = r(5)
            Filter(i).Bin = r(6)
            Filter(i).RefExpBright = r(7)
            Filter(i).RefExpFaint = r(8)
            i += 1
        Next
        ds.Dispose()
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(CultureSave)

        ' The return type is Object, so this Boolean is boxed; callers compare it with True or use
        ' it directly in an If.
        Return (True)

    End Function
End Class
End Namespace
