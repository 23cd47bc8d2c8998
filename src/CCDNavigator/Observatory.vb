Imports System.Math
Imports System.IO

Namespace CCDNavigator
Public Class Observatory
    '   Class name: Observatory
    '
    '   DESCRIPTION
    '   ===========
    '   Used to define the observatory parameters
    '    
    '       Public Variables
    '       ----------------
    '       Observatory name
    '       Latitude in degrees
    '       Longitude in degrees
    '       Altitude in feet
    '       Zone offset from GMT
    '       Uses daylight saving time
    '       Sets the light condition (twilight)
    '       Sets UT for all displayed times
    '       normal horizon
    '
    '   CAVEATS
    '       None

    Public ObsName As String
    ''' <summary>
    ''' Signed decimal degrees, north positive; SiteSetup requires Abs(Latitude) below 66 because
    ''' LatDegs stops at 65, and a value outside a NumericUpDown's range throws.
    ''' </summary>
    Public Latitude As Double
    ''' <summary>
    ''' Signed decimal degrees, east positive.
    ''' </summary>
    Public Longitude As Double
    Public Altitude As Double
    Public Zone As Integer
    Public UseDST As Boolean
    Public TwilAng As Double
    Public DisplayUT As Boolean
    ''' <summary>
    ''' One entry per whole degree of azimuth, 0 to 359; element 360 is never read or written here.
    ''' </summary>
    Public Horizon(360) As Double

    ''' <summary>
    ''' Working copy that the chart, the manual controls and the telescope trace edit; Export writes
    ''' this array, not Horizon.
    ''' </summary>
    Dim L_Horiz(360) As Double
    ''' <summary>
    ''' Scope holds the late-bound telescope object. BusyFlag is cleared by Stop or by a COM error,
    ''' and that ends the trace loop.
    ''' </summary>
    Dim Scope, BusyFlag
    '
    Private Sub Observatory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Opens offset 40,80 from the main window, keeping the designed size.
        Me.DesktopBounds = New Rectangle(Main.Location.X + 40, Main.Location.Y + 80, Me.Size.Width, Me.Size.Height)
        SiteSetup()
        ' Toggling TopMost brings the dialog to the front without leaving it always on top.
        TopMost = True
        TopMost = False
    End Sub
    '
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        UpdateProperties()
        ' The file name is the window title, so OK writes Folder_Sites plus title plus .xml.
        If Not Export(Main.Folder_Sites & ObsName & ".xml") Then
            PopUp.Launch("Cannot save " & ObsName, Location.X + Size.Width / 2 - PopUp.Size.Width / 2, Location.Y + Size.Height / 2 - PopUp.Size.Height / 2)
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    '
    Private Sub UpdateProperties()
        ' The site name is the form caption, set by SiteSetup or Save As.
        ObsName = Me.Text
        ' Example: N, 40, 30, 36.0 gives 40 + 0.5 + 0.01 = 40.51; S gives -40.51.
        Latitude = IIf(Latitude_N.Checked, 1, -1) * (LatDegs.Value + LatMins.Value / 60 + LatSecs.Value / 3600)
        Longitude = IIf(Longitude_E.Checked, 1, -1) * (LngDegs.Value + LngMins.Value / 60 + LngSecs.Value / 3600)
        Altitude = ObsAltitude.Value
        Zone = ObsZone.Value
        UseDST = ObsDST.Checked
        TwilAng = ObsTwilight.Value
        DisplayUT = ShowUT.Checked
        ' Horizon receives a separate copy, so later edits to L_Horiz do not reach it.
        Horizon = CType(L_Horiz.Clone(), Double())
    End Sub
    '
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    '
    Private Sub SiteSetup()
        Me.Text = ObsName
        UseScope.Text = "Scan With Telescope"
        Start_Scope.Enabled = True
        Stop_Scope.Enabled = False
        Latitude_N.Checked = Latitude >= 0
        Latitude_S.Checked = Latitude < 0
        LatDegs.Value = Math.Floor(Math.Abs(Latitude))
        LatMins.Value = Math.Floor(60 * (Math.Abs(Latitude) - LatDegs.Value))
        ' Rounding can leave a residue such as 59.97 seconds, which is above the 59.9 maximum and
        ' would throw, so it is capped.
        LatSecs.Value = IIf(60 * (60 * (Math.Abs(Latitude) - LatDegs.Value) - LatMins.Value) > 59.9, 59.9, 60 * (60 * (Math.Abs(Latitude) - LatDegs.Value) - LatMins.Value))
        Longitude_E.Checked = Longitude >= 0
        Longitude_W.Checked = Longitude < 0
        ' Setting the longitude controls fires their handlers, which narrow ObsZone's range, so
        ' longitude must be set before the zone.
        LngDegs.Value = Math.Floor(Math.Abs(Longitude))
        LngMins.Value = Math.Floor(60 * (Math.Abs(Longitude) - LngDegs.Value))
        LngSecs.Value = IIf(60 * (60 * (Math.Abs(Longitude) - LngDegs.Value) - LngMins.Value) > 59.9, 59.9, 60 * (60 * (Math.Abs(Longitude) - LngDegs.Value) - LngMins.Value))
        ' A stored zone outside the narrowed range is replaced by the control's current value so
        ' that the next assignment cannot throw.
        If Zone > ObsZone.Maximum Or Zone < ObsZone.Minimum Then Zone = ObsZone.Value
        ObsZone.Value = Zone
        ' Altitude must lie in -1000..30000 and TwilAng in -30..-3, or these assignments throw.
        ObsAltitude.Value = Altitude
        ObsTwilight.Value = TwilAng
        ObsDST.Checked = UseDST
        ShowUT.Checked = DisplayUT
        ' create graph

        HorizGraph.Series("Horizon").Points.Clear()
        HorizGraph.Series("Min Elevation").Points.Clear()
        For i = 0 To 359
            ' Copies element by element, so the working copy starts from the committed horizon.
            L_Horiz(i) = Horizon(i)
            HorizGraph.Series("Horizon").Points.AddXY(i, L_Horiz(i))
            HorizGraph.Series("Min Elevation").Points.AddXY(i, Criteria.MinElev)
        Next
        ' The extra point at 360 repeats azimuth 0, so the curve spans the full 0..360 axis across
        ' north.
        HorizGraph.Series("Horizon").Points.AddXY(360, L_Horiz(0))
        HorizGraph.Series("Min Elevation").Points.AddXY(360, Criteria.MinElev)
    End Sub
    '
    Public Sub Init(ByVal SiteName)
        ObsName = SiteName
        Latitude = 40
        Longitude = -75
        Altitude = 0
        Zone = -5
        UseDST = True
        TwilAng = -18
        DisplayUT = False
        For i = 0 To 359
            Horizon(i) = 0
        Next
    End Sub
    '
    Private Sub LoadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadToolStripMenuItem.Click
        OpenFileDialog1.InitialDirectory = Main.Folder_Sites
        OpenFileDialog1.Filter = "XML files|*.xml"
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            If Import(OpenFileDialog1.FileName) = True Then
                SiteSetup()
                Refresh()
            End If
        End If
    End Sub
    '
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        UpdateProperties()
        Refresh()
        If Export(Main.Folder_Sites & ObsName & ".xml") Then
            PopUp.Launch(ObsName & " has been saved", Location.X + Size.Width / 2 - PopUp.Size.Width / 2, Location.Y + Size.Height / 2 - PopUp.Size.Height / 2)
        End If
    End Sub
    '
    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        SaveFileDialog1.InitialDirectory = Main.Folder_Sites
        SaveFileDialog1.Filter = "XML files|*.xml"
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim IOSiteName As String = IO.Path.GetFileName(SaveFileDialog1.FileName)

            ' Keeps the text after each backslash, e.g. "C:\Sites\Home.xml" becomes "Home.xml" and
            ' then "Home".
            Do Until IOSiteName.IndexOf("\") <= 0
                IOSiteName = Mid(IOSiteName, IOSiteName.IndexOf("\") + 2)
            Loop
            If InStr(IOSiteName, ".xml") > 0 Then
                IOSiteName = Mid(IOSiteName, 1, Len(IOSiteName) - 4)
            End If
            Me.Text = IOSiteName
            UpdateProperties()
            Refresh()
            If Export(SaveFileDialog1.FileName) Then
                PopUp.Launch(IOSiteName & " has been saved", Location.X + Size.Width / 2 - PopUp.Size.Width / 2, Location.Y + Size.Height / 2 - PopUp.Size.Height / 2)
            End If
        End If
    End Sub
    '
    Public Function Import(ByVal XMLName)
        Dim LocalName As String
        LocalName = Globalization.CultureInfo.CurrentCulture.ToString
        ' The file is read and written under en-US so numbers always use "." as the decimal mark;
        ' every exit restores the caller's culture.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")
        ' Resets to defaults first; a file with fewer than 360 horizon rows leaves the remaining
        ' azimuths at zero.
        Init(Path.GetFileNameWithoutExtension(CStr(XMLName)))

        ' restore saved site properties
        Dim XMLSet As New DataSet
        Try
            Dim ReaderSettings As New System.Xml.XmlReaderSettings
            ReaderSettings.DtdProcessing = System.Xml.DtdProcessing.Prohibit
            ReaderSettings.XmlResolver = Nothing
            Using Reader As System.Xml.XmlReader = System.Xml.XmlReader.Create(CStr(XMLName), ReaderSettings)
                XMLSet.ReadXml(Reader, XmlReadMode.ReadSchema)
            End Using
        Catch e As Exception
            ' On any read failure a Default.xml is written from the defaults, and False tells the
            ' caller not to refresh the form.
            If ObsName <> "Default" Then
                PopUp.Launch("Cannot load site object " & ObsName, Location.X + Size.Width / 2 - PopUp.Size.Width / 2, Location.Y + Size.Height / 2 - PopUp.Size.Height / 2)
            End If
            Init("Default")
            Export(Main.Folder_Sites & "Default.xml")
            System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(LocalName)
            Return False
        End Try

        ' Columns are read by position in Export's order; if there are several rows, the last one
        ' wins.
        For Each r As DataRow In XMLSet.Tables(0).Rows
            ObsName = r(0)
            Latitude = r(1)
            Longitude = r(2)
            Altitude = r(3)
            Zone = r(4)
            UseDST = r(5)
            TwilAng = r(6)
            DisplayUT = r(7)
        Next
        Dim count = 0
        ' Rows are taken in azimuth order from 0; more than 361 rows would overrun Horizon.
        For Each r As DataRow In XMLSet.Tables(1).Rows
            Horizon(count) = r(0)
            count = count + 1
        Next
        XMLSet.Dispose()
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(LocalName)
        Return True
    End Function
    '
    Private Function Export(ByVal XMLName)
        ' save site parameters as a DataSet
        Dim XMLSet As New DataSet
        Dim t1 As New DataTable
        Dim t2 As New DataTable
        Dim r As DataRow
        Dim LocalName As String
        LocalName = Globalization.CultureInfo.CurrentCulture.ToString
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")
        t1.Columns.Add(New DataColumn("Name"))
        t1.Columns.Add(New DataColumn("Latitude"))
        t1.Columns.Add(New DataColumn("Longitude"))
        t1.Columns.Add(New DataColumn("Altitude"))
        t1.Columns.Add(New DataColumn("TimeZone"))
        t1.Columns.Add(New DataColumn("UseDST"))
        t1.Columns.Add(New DataColumn("TwilAngle"))
        t1.Columns.Add(New DataColumn("ShowUT"))

        ' Every value is stored as text in the en-US culture set above.
        r = t1.NewRow()
        r("Name") = ObsName
        r("Latitude") = Latitude.ToString
        r("Longitude") = Longitude.ToString
        r("Altitude") = Altitude.ToString
        r("TimeZone") = Zone.ToString
        r("UseDST") = UseDST.ToString
        r("TwilAngle") = TwilAng.ToString
        r("ShowUT") = DisplayUT.ToString
        t1.Rows.Add(r)
        XMLSet.Tables.Add(t1)

        t2.Columns.Add(New DataColumn("Horizon"))
        For i = 0 To 359
            r = t2.NewRow()
            r("Horizon") = L_Horiz(i).ToString
            t2.Rows.Add(r)
        Next i
        XMLSet.Tables.Add(t2)

        Try
            ' On failure the culture is restored and False is returned, so callers skip the
            ' "saved" message.
            XMLSet.WriteXml(XMLName, XmlWriteMode.WriteSchema)
        Catch e As Exception
            System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(LocalName)
            Return False
        End Try
        XMLSet.Dispose()
        t2.Dispose()
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(LocalName)
        Return True
    End Function
    '
    Private Sub LngDegs_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LngDegs.ValueChanged
        ' Nominal zone from longitude: 75 W gives -5, so the zone may be -6..-4; 7 E gives 0, so
        ' -1..1. Limits are clamped to ±12.
        Dim DegsVal = IIf(Longitude_E.Checked, Math.Floor(LngDegs.Value / 15), -Math.Floor(LngDegs.Value / 15))
        Dim ZoneVal = ObsZone.Value
        ObsZone.Maximum = IIf(DegsVal + 1 > 12, 12, DegsVal + 1)
        ObsZone.Minimum = IIf(DegsVal - 1 < -12, -12, DegsVal - 1)
        If ZoneVal > DegsVal + 1 Or ZoneVal < DegsVal - 1 Then ObsZone.Value = DegsVal
    End Sub
    '
    Private Sub Longitude_E_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Longitude_E.CheckedChanged
        Dim DegsVal = IIf(Longitude_E.Checked, Math.Floor(LngDegs.Value / 15), -Math.Floor(LngDegs.Value / 15))
        Dim ZoneVal = ObsZone.Value
        ObsZone.Maximum = IIf(DegsVal + 1 > 12, 12, DegsVal + 1)
        ObsZone.Minimum = IIf(DegsVal - 1 < -12, -12, DegsVal - 1)
        If ZoneVal > DegsVal + 1 Or ZoneVal < DegsVal - 1 Then ObsZone.Value = DegsVal
    End Sub
    '
    Private Sub ClearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearButton.Click
        HorizGraph.Series("Horizon").Points.Clear()
        HorizGraph.Series("Min Elevation").Points.Clear()
        For i = 0 To 359
            L_Horiz(i) = 0
            HorizGraph.Series("Horizon").Points.AddXY(i, L_Horiz(i))
            HorizGraph.Series("Min Elevation").Points.AddXY(i, Criteria.MinElev)
        Next
        HorizGraph.Series("Horizon").Points.AddXY(360, L_Horiz(0))
        HorizGraph.Series("Min Elevation").Points.AddXY(360, Criteria.MinElev)
    End Sub

    Private Sub AzPosn_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AzPosn.ValueChanged
        ' AzPosn's 0..359 range keeps the index inside the array. Both manual handlers write the
        ' current pair, so changing either control overwrites that azimuth.
        L_Horiz(AzPosn.Value) = ElPosn.Value
        HorizGraph.Series("Horizon").Points.Clear()
        HorizGraph.Series("Min Elevation").Points.Clear()
        For i = 0 To 359
            HorizGraph.Series("Horizon").Points.AddXY(i, L_Horiz(i))
            HorizGraph.Series("Min Elevation").Points.AddXY(i, Criteria.MinElev)
        Next
        HorizGraph.Series("Horizon").Points.AddXY(360, L_Horiz(0))
        HorizGraph.Series("Min Elevation").Points.AddXY(360, Criteria.MinElev)

    End Sub

    Private Sub ElevPosn_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ElPosn.ValueChanged
        L_Horiz(AzPosn.Value) = ElPosn.Value
        HorizGraph.Series("Horizon").Points.Clear()
        HorizGraph.Series("Min Elevation").Points.Clear()
        For i = 0 To 359
            HorizGraph.Series("Horizon").Points.AddXY(i, L_Horiz(i))
            HorizGraph.Series("Min Elevation").Points.AddXY(i, Criteria.MinElev)
        Next
        HorizGraph.Series("Horizon").Points.AddXY(360, L_Horiz(0))
        HorizGraph.Series("Min Elevation").Points.AddXY(360, Criteria.MinElev)
    End Sub

    Private Sub Start_Scope_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Start_Scope.Click
        Dim AzLast, AzCount, Elev As Double
        Dim Dir As Integer
        Dim ElStart As Double
        Dim J, Dummy As Integer
        Dim I As Double
        Try
            ' Releases any earlier telescope object; on the first run Scope is Nothing, and the
            ' resulting exception is ignored.
            Runtime.InteropServices.Marshal.ReleaseComObject(Scope)
        Catch ex As Exception

        End Try
        Try
            Start_Scope.Enabled = False
            UseScope.Text = "Starting TheSky6"
            Refresh()
            'start the scope
            Scope = CreateObject("TheSky6.RASCOMTele")
        Catch ex As Exception
            PopUp.Launch("Cannot start TheSky6", Location.X + Size.Width / 2 - PopUp.Size.Width / 2, Location.Y + Size.Height / 2 - PopUp.Size.Height / 2)
            UseScope.Text = "Scan With Telescope"
            Start_Scope.Enabled = True
            Refresh()
            Exit Sub
        End Try
        Try
            UseScope.Text = "Connecting to telescope"
            Refresh()
            Scope.Connect()
        Catch ex As Exception
            PopUp.Launch("Cannot connect to telescope", Location.X + Size.Width / 2 - PopUp.Size.Width / 2, Location.Y + Size.Height / 2 - PopUp.Size.Height / 2)
            UseScope.Text = "Scan With Telescope"
            Start_Scope.Enabled = True
            Refresh()
            Runtime.InteropServices.Marshal.ReleaseComObject(Scope)
            Exit Sub
        End Try
        Stop_Scope.Enabled = True
        ClearButton.Enabled = False
        AzPosn.Enabled = False
        ElPosn.Enabled = False
        OK_Button.Enabled = False
        Scope.GetAzAlt()
        ' Start position is rounded and clamped to the control ranges, because assigning an
        ' out-of-range value would throw.
        AzLast = Math.Round(Scope.dAZ)
        If AzLast < 0 Then
            AzLast = 0
        ElseIf AzLast > 359 Then
            AzLast = 359
        End If
        ElStart = Math.Round(Scope.dAlt)
        If ElStart < 0 Then
            ElStart = 0
        ElseIf ElStart > 90 Then
            ElStart = 90
        End If
        ' Each assignment fires its handler and writes into L_Horiz; ElPosn is set second, so the
        ' entry at AzLast ends up holding ElStart.
        AzPosn.Value = AzLast
        ElPosn.Value = ElStart
        Refresh()

        BusyFlag = True
        Do
            UseScope.Text = "Ready"
            Refresh()
            Dummy = 1
            ' The loop waits while IsSlewComplete returns 1, i.e. while the scope is idle; a
            ' return of 0 means a slew has begun.
            Do While Dummy = 1
                'test if scope is ready
                Try
                    Dummy = Scope.IsSlewComplete()
                Catch
                    BusyFlag = False
                End Try
                ' This loop runs on the UI thread, so DoEvents is what lets the Stop click be seen
                ' between 500 ms polls.
                System.Windows.Forms.Application.DoEvents()
                If BusyFlag = False Then
                    Scope.Disconnect()
                    Scope = Nothing
                    UseScope.Text = "Scan With Telescope"
                    Start_Scope.Enabled = True
                    Stop_Scope.Enabled = False
                    ClearButton.Enabled = True
                    AzPosn.Enabled = True
                    ElPosn.Enabled = True
                    OK_Button.Enabled = True
                    Refresh()
                    Exit Sub
                End If
                System.Threading.Thread.Sleep(500)
            Loop
            UseScope.Text = "Slewing"
            Refresh()
            ' wait while the scope slews
            While Dummy = 0
                'test if scope is busy
                Try
                    Dummy = Scope.IsSlewComplete()
                Catch
                    BusyFlag = False
                End Try
                System.Windows.Forms.Application.DoEvents()

                If BusyFlag = False Then
                    Scope.Disconnect()
                    Scope = Nothing
                    UseScope.Text = "Scan With Telescope"
                    Start_Scope.Enabled = True
                    Stop_Scope.Enabled = False
                    ClearButton.Enabled = True
                    AzPosn.Enabled = True
                    ElPosn.Enabled = True
                    OK_Button.Enabled = True
                    Refresh()
                    Exit Sub
                End If
                System.Threading.Thread.Sleep(500)
            End While
            ' scope is now ready, read the azimuth and elevation
            Try
                ' Each finished slew adds one segment, from the previous position to this one.
                Scope.GetAzAlt()
                AzCount = Math.Round(Scope.dAZ)
                Elev = Math.Round(Scope.dAlt)
            Catch
                Scope.Disconnect()
                Scope = Nothing
                UseScope.Text = "Scan With Telescope"
                Start_Scope.Enabled = True
                Stop_Scope.Enabled = False
                ClearButton.Enabled = True
                AzPosn.Enabled = True
                ElPosn.Enabled = True
                OK_Button.Enabled = True
                Refresh()
                Exit Do '(error reading the scope)
            End Try
            If AzCount < 0 Then
                AzCount = 0
            ElseIf AzCount > 359 Then
                AzCount = 359
            End If
            If Elev < 0 Then
                Elev = 0
            ElseIf Elev > 90 Then
                Elev = 90
            End If
            ' Elevation change per degree of azimuth. Example: from 10° at 5 to 14° at 13 gives 2,
            ' filling 11..14 with 7, 9, 11, 13. With equal azimuths the division yields a
            ' non-finite value, but Dir stays 0 and it is not used.
            I = (Elev - ElStart) / Math.Abs(AzCount - AzLast)
            Dir = 0
            If AzCount > AzLast Then Dir = 1
            If AzCount < AzLast Then Dir = -1
            ' A move across north goes the short way: from 350 to 5 steps +1 over 15 degrees.
            If AzLast > 270 And AzCount < 90 Then
                Dir = 1
                I = (Elev - ElStart) / (AzCount + 360 - AzLast)
            End If
            If AzLast < 90 And AzCount > 270 Then
                Dir = -1
                I = (Elev - ElStart) / (AzLast + 360 - AzCount)
            End If
            If Dir <> 0 Then
                Do Until AzLast = AzCount
                    AzLast = AzLast + Dir
                    ' Wraps 360 to 0 and -1 to 359 so the index stays inside 0..359.
                    If AzLast >= 360 Then AzLast = 0
                    If AzLast <= -1 Then AzLast = 359
                    ElStart = ElStart + I
                    If ElStart < 0 Then ElStart = 0
                    If ElStart > 90 Then ElStart = 90
                    L_Horiz(AzLast) = ElStart
                Loop
                HorizGraph.Series("Horizon").Points.Clear()
                HorizGraph.Series("Min Elevation").Points.Clear()
                For J = 0 To 359
                    HorizGraph.Series("Horizon").Points.AddXY(J, L_Horiz(J))
                    HorizGraph.Series("Min Elevation").Points.AddXY(J, Criteria.MinElev)
                Next J
                AzPosn.Value = AzLast
                ElPosn.Value = ElStart
                TopMost = True
                Refresh()
                TopMost = False
            End If
        Loop
    End Sub

    Private Sub Stop_Scope_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Stop_Scope.Click
        BusyFlag = False
    End Sub

    Private Sub SkyImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SkyImport.Click
        Dim FileSize, FileName, I
        Dim FilePtr As FileStream
        Dim Buffer(1024) As Byte
        FileName = ""
        OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\Software Bisque\TheSky6"
        OpenFileDialog1.Filter = "HRZ files|*.hrz"
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            FileName = OpenFileDialog1.FileName
            If Not FileName = "" Then
                FilePtr = File.Open(FileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                FileSize = FilePtr.Read(Buffer, 0, 1024)
                FilePtr.Close()
                If FileSize < 360 Then
                    PopUp.Launch("Cannot read horizon file", Location.X + Size.Width / 2 - PopUp.Size.Width / 2, Location.Y + Size.Height / 2 - PopUp.Size.Height / 2)
                    Exit Sub
                End If
                ' horizon file loaded, convert it
                HorizGraph.Series("Horizon").Points.Clear()
                HorizGraph.Series("Min Elevation").Points.Clear()
                ' Takes the last 360 bytes read as the horizon, one per degree, in half-degree
                ' units (byte 45 gives 22.5); the file must hold at least 360 bytes.
                I = FileSize - 360
                For J = 0 To 359
                    L_Horiz(J) = Buffer(I + J) / 2
                    HorizGraph.Series("Horizon").Points.AddXY(J, L_Horiz(J))
                    HorizGraph.Series("Min Elevation").Points.AddXY(J, Criteria.MinElev)
                Next J
            End If
        End If
    End Sub

    Private Sub SkyExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SkyExport.Click
        Dim FileName
        Dim FilePtr As FileStream
        Dim Buffer(1024) As Byte
        FileName = ""
        SaveFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\Software Bisque\TheSky6"
        SaveFileDialog1.Filter = "HRZ files|*.hrz"
        SaveFileDialog1.FileName = ""
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            FileName = SaveFileDialog1.FileName
            If Not FileName = "" Then
                Buffer(0) = 1  ' write the header
                Buffer(1) = 0
                Buffer(2) = 0
                Buffer(3) = 0
                Buffer(4) = 0
                Buffer(5) = 104
                Buffer(6) = 1
                For J = 0 To 359
                    ' Elevations are stored doubled so half degrees fit a byte (90 becomes 180);
                    ' the value is rounded to a whole byte.
                    Buffer(J + 7) = L_Horiz(J) * 2
                Next J
                FilePtr = File.Open(FileName, FileMode.Create)
                ' Seven header bytes followed by 360 horizon bytes make 367.
                FilePtr.Write(Buffer, 0, 367)
                FilePtr.Close()
            End If
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim FileSize, I, Offset
        Dim FileName As String
        Dim FilePtr As FileStream
        Dim Buffer(1024) As Byte
        Dim Sky6sc As Object = Nothing
        Dim FSO As Object

        Try
            Sky6sc = CreateObject("TheSky6.StarChart")
        Catch
            PopUp.Launch("Cannot create TheSky6 StarChart object", Location.X + Size.Width / 2 - PopUp.Size.Width / 2, Location.Y + Size.Height / 2 - PopUp.Size.Height / 2)
            Exit Sub
        End Try
        If Math.Abs(CDbl(Sky6sc.DocumentProperty(0))) >= 66 Then
            PopUp.Launch("Latitude out of range", Location.X + Size.Width / 2 - PopUp.Size.Width / 2, Location.Y + Size.Height / 2 - PopUp.Size.Height / 2)
            Exit Sub
        End If
        ObsName = Sky6sc.DocumentProperty(63)
        Latitude = Sky6sc.DocumentProperty(0)
        Longitude = -Sky6sc.DocumentProperty(1) ' convert to local coords
        ' The factor 3.28 scales the value to feet, e.g. 100 gives 328.
        Altitude = Sky6sc.DocumentProperty(3) * 3.28
        Zone = Sky6sc.DocumentProperty(2) * Math.Sign(Longitude) ' convert to local coords
        UseDST = CInt(Sky6sc.DocumentProperty(4)) <> 0
        DisplayUT = False

        FileName = Main.Folder_MyDocs & "\Software Bisque\TheSky6\Normal.hrz"
        For I = 0 To 359  ' zero the horizon data (if no file, we have an empty horizon data set)
            Horizon(I) = 0
        Next I
        FSO = CreateObject("Scripting.FilesystemObject")
        If FSO.FileExists(FileName) AndAlso FileLen(FileName) >= 360 Then
            FilePtr = File.Open(FileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            FileSize = FilePtr.Read(Buffer, 0, 1024)
            FilePtr.Close()
            ' horizon file loaded, convert it
            Offset = FileSize - 360
            For I = 0 To 359
                Horizon(I) = Buffer(Offset + I) / 2
            Next I
        End If

        SiteSetup()
        TopMost = True
        Refresh()
        TopMost = False
        PopUp.Launch("Location imported", Location.X + Size.Width / 2 - PopUp.Size.Width / 2, Location.Y + Size.Height / 2 - PopUp.Size.Height / 2)
    End Sub

End Class
End Namespace
