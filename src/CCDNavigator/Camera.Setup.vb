' Camera settings dialog that copies a camera's stored properties into form controls, keeps the
' controls consistent with the chosen camera type, guiding mode, acquisition method and filter
' count, and saves the profile as an XML file. Load calls CameraSetup, which fills the controls
' and ends with UpdateGui; every selection or count change re-runs UpdateGui. On OK the FOVI is
' checked, UpdateProperties copies the controls back into the properties, and Export writes them
' to disk. Besides the controls, the per-slot arrays SlotId, ElevPriority, BrtRefExp and FntRefExp
' carry filter values between CameraSetup and UpdateProperties. Ten filter slots are read and
' written in every pass, whatever FilterCount is.
Imports VB = Microsoft.VisualBasic
Namespace CCDNavigator
Partial Public Class Camera
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#Region "Properties"

#Region "Public"
#End Region

#Region "Private"
#End Region

#End Region

#Region "Controls"
#End Region

#End Region

#Region "Methods"

#Region "Export XML"


    ''' <summary>
    ''' Builds a DataSet of two tables and writes it to XMLName: one row of camera settings, then
    ''' one row for each active filter. Returns True after a successful write and False if WriteXml
    ''' throws. The thread culture is switched for the whole build and restored on both the failure
    ''' and the success path.
    ''' </summary>
    Public Function Export(ByVal XMLName) As Object
        Dim DataSet As New DataSet
        Dim DataDevice, DataFilter As DataTable
        Dim DataRow As DataRow
        Dim i As Object
        ' Keeps the user's culture name so it can be restored after the write.
        Dim SystemCulture As String = System.Globalization.CultureInfo.CurrentCulture.ToString
        ' Under en-US the numeric ToString calls below use a period as the decimal separator. A
        ' value of one and a half is written as 1.5 even where regional settings would give 1,5.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")

        DataDevice = New DataTable
        DataFilter = New DataTable

        'Camera
        DataDevice.Columns.Add(New DataColumn("CamName"))
        DataDevice.Columns.Add(New DataColumn("CamType"))
        DataDevice.Columns.Add(New DataColumn("SeqType"))
        DataDevice.Columns.Add(New DataColumn("SeqCycles"))
        DataDevice.Columns.Add(New DataColumn("Acquisition"))
        DataDevice.Columns.Add(New DataColumn("GuidingMode"))
        DataDevice.Columns.Add(New DataColumn("GuidingPref"))
        DataDevice.Columns.Add(New DataColumn("RefMagBright"))
        DataDevice.Columns.Add(New DataColumn("RefMagFaint"))
        DataDevice.Columns.Add(New DataColumn("InitialSeries"))
        DataDevice.Columns.Add(New DataColumn("Rotator"))
        DataDevice.Columns.Add(New DataColumn("InitPA"))
        DataDevice.Columns.Add(New DataColumn("FOVI"))
        DataDevice.Columns.Add(New DataColumn("Radius"))
        DataDevice.Columns.Add(New DataColumn("Angle"))
        DataDevice.Columns.Add(New DataColumn("OffsetX"))
        DataDevice.Columns.Add(New DataColumn("OffsetY"))
        DataDevice.Columns.Add(New DataColumn("FilterCount"))
        DataDevice.Columns.Add(New DataColumn("FOVX"))
        DataDevice.Columns.Add(New DataColumn("FOVY"))
        DataDevice.Columns.Add(New DataColumn("Download1x1"))
        DataDevice.Columns.Add(New DataColumn("Download2x2"))
        DataDevice.Columns.Add(New DataColumn("Download3x3"))
        DataDevice.Columns.Add(New DataColumn("Overhead"))

        ' The camera table has exactly one row holding every camera-level setting.
        DataRow = DataDevice.NewRow
        DataRow.Item("CamName") = CamName
        DataRow.Item("CamType") = CamType
        DataRow.Item("SeqType") = SeqType
        DataRow.Item("SeqCycles") = SeqCycles.ToString
        DataRow.Item("Acquisition") = Acquisition
        DataRow.Item("GuidingMode") = GuidingMode
        DataRow.Item("GuidingPref") = GuidingPref
        DataRow.Item("RefMagBright") = RefMagBright.ToString
        DataRow.Item("RefMagFaint") = RefMagFaint.ToString
        DataRow.Item("InitialSeries") = InitialSeries
        DataRow.Item("Rotator") = Rotator.ToString
        DataRow.Item("InitPA") = InitPA.ToString
        DataRow.Item("FOVI") = FOVI
        DataRow.Item("Radius") = Radius.ToString
        DataRow.Item("Angle") = Angle.ToString
        DataRow.Item("OffsetX") = OffsetX.ToString
        DataRow.Item("OffsetY") = OffsetY.ToString
        DataRow.Item("FilterCount") = FilterCount.ToString
        ' The FOV pair is stored as two separate columns, FOVX and FOVY.
        DataRow.Item("FOVX") = FOV.X.ToString
        DataRow.Item("FOVY") = FOV.Y.ToString
        DataRow.Item("Download1x1") = Download1x1.ToString
        DataRow.Item("Download2x2") = Download2x2.ToString
        DataRow.Item("Download3x3") = Download3x3.ToString
        DataRow.Item("Overhead") = Overhead.ToString
        DataDevice.Rows.Add(DataRow)
        DataSet.Tables.Add(DataDevice)


        'Filters
        DataFilter.Columns.Add(New DataColumn("Slot"))
        DataFilter.Columns.Add(New DataColumn("FilterName"))
        DataFilter.Columns.Add(New DataColumn("FilterHue"))
        DataFilter.Columns.Add(New DataColumn("FilterPriority"))
        DataFilter.Columns.Add(New DataColumn("FilterSecs"))
        DataFilter.Columns.Add(New DataColumn("FilterCount"))
        DataFilter.Columns.Add(New DataColumn("FilterBin"))
        DataFilter.Columns.Add(New DataColumn("FilterRefExpBright"))
        DataFilter.Columns.Add(New DataColumn("FilterRefExpFaint"))

        ' Only the first FilterCount slots are exported, so a count of 3 writes slots 0 to 2 and a
        ' count of 0 leaves the filter table empty. Slots beyond the count are kept in memory but
        ' are not saved here.
        For i = 0 To FilterCount - 1
            DataRow = DataFilter.NewRow
            DataRow.Item("Slot") = Filter(i).Slot
            DataRow.Item("FilterName") = Filter(i).Name
            ' ColorTranslator.ToHtml stores the colour as text. A known colour becomes its name,
            ' such as "Red", and an ARGB colour becomes a hex string, such as "#FF0000".
            DataRow.Item("FilterHue") = ColorTranslator.ToHtml(Filter(i).Hue)
            DataRow.Item("FilterPriority") = Filter(i).Priority.ToString
            DataRow.Item("FilterSecs") = Filter(i).Secs.ToString
            DataRow.Item("FilterCount") = Filter(i).Count.ToString
            DataRow.Item("FilterBin") = Filter(i).Bin.ToString
            DataRow.Item("FilterRefExpBright") = Filter(i).RefExpBright.ToString
            DataRow.Item("FilterRefExpFaint") = Filter(i).RefExpFaint.ToString
            DataFilter.Rows.Add(DataRow)
        Next
        DataSet.Tables.Add(DataFilter)

        'Write it to an XML file
        Try
            ' WriteSchema puts the table schema in the file ahead of the data, so the file
            ' describes its own columns. Every column here has the default String type.
            DataSet.WriteXml(XMLName, XmlWriteMode.WriteSchema)
        Catch ex As Exception
            ' On the failure path the culture must be restored here, because this Return skips the
            ' restore at the end.
            System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(SystemCulture)
            Return False
        End Try
        ' Reached only after a successful write.
        DataSet.Dispose()
        DataFilter.Dispose()
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(SystemCulture)
        Return True
    End Function

#End Region

#Region "Admin"

    ''' <summary>
    ''' Places the dialog 40 pixels right of and 80 pixels below the main window and fills the
    ''' controls. Setting TopMost on and then off brings the dialog to the front without keeping it
    ''' above other windows.
    ''' </summary>
    Private Sub Camera_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' DesktopBounds moves the form but keeps its current size.
        Me.DesktopBounds = New Rectangle(New Point(Main.Location.X + 40, Main.Location.Y + 80), Me.Size)
        CameraSetup()
        TopMost = True
        TopMost = False

    End Sub

    ''' <summary>
    ''' Copies the camera properties into the controls, then calls UpdateGui to apply the visibility
    ''' rules. Filter(0) to Filter(9) are read directly, so the Filter array must hold ten entries
    ''' even when FilterCount is smaller.
    ''' </summary>
    Public Sub CameraSetup()

        Text = CamName
        GuiType.Text = CamType
        ' Acquisition goes first, as UpdateGui forces Shuffle while it still reads CCDSoft.
        GuiAcquire.Text = Acquisition
        GuiSeqType.Text = SeqType
        GuiGuiding.Text = GuidingMode
        GuiPref.Text = GuidingPref
        GuiBRefMag.Value = RefMagBright
        GuiFRefMag.Value = RefMagFaint
        ' The shared bright and faint reference exposure controls show filter 0's pair.
        ' UpdateProperties gives this pair to every slot when guiding is not Self Guided.
        GuiBRefExp.Value = Filter(0).RefExpBright
        GuiFRefExp.Value = Filter(0).RefExpFaint
        GuiRotator.Checked = Rotator
        GuiInitAngle.Value = InitPA
        GuiInitSeries.Text = InitialSeries
        GuiNFltrs.Value = FilterCount

        'Model, FOVI and Projections
        GuiFOVI.Text = FOVI
        ' The radius, angle and offsets go into plain values rather than control properties. They
        ' are carried through the form and copied back unchanged by UpdateProperties.
        GuiRadius = Radius
        GuiAngle = Angle
        GuiOffsetX = OffsetX
        GuiOffsetY = OffsetY
        Gui1x1Ohd.Value = Download1x1
        Gui2x2Ohd.Value = Download2x2
        Gui3x3Ohd.Value = Download3x3
        GuiOverhead.Value = Overhead

        'Filters
        Filter0.Text = Filter(0).Name
        Filter1.Text = Filter(1).Name
        Filter2.Text = Filter(2).Name
        Filter3.Text = Filter(3).Name
        Filter4.Text = Filter(4).Name
        Filter5.Text = Filter(5).Name
        Filter6.Text = Filter(6).Name
        Filter7.Text = Filter(7).Name
        Filter8.Text = Filter(8).Name
        Filter9.Text = Filter(9).Name

        FltrBin0.Value = Filter(0).Bin
        FltrBin1.Value = Filter(1).Bin
        FltrBin2.Value = Filter(2).Bin
        FltrBin3.Value = Filter(3).Bin
        FltrBin4.Value = Filter(4).Bin
        FltrBin5.Value = Filter(5).Bin
        FltrBin6.Value = Filter(6).Bin
        FltrBin7.Value = Filter(7).Bin
        FltrBin8.Value = Filter(8).Bin
        FltrBin9.Value = Filter(9).Bin

        FltrExp0.Value = Filter(0).Secs
        FltrExp1.Value = Filter(1).Secs
        FltrExp2.Value = Filter(2).Secs
        FltrExp3.Value = Filter(3).Secs
        FltrExp4.Value = Filter(4).Secs
        FltrExp5.Value = Filter(5).Secs
        FltrExp6.Value = Filter(6).Secs
        FltrExp7.Value = Filter(7).Secs
        FltrExp8.Value = Filter(8).Secs
        FltrExp9.Value = Filter(9).Secs

        Filter0.BackColor = Filter(0).Hue
        Filter1.BackColor = Filter(1).Hue
        Filter2.BackColor = Filter(2).Hue
        Filter3.BackColor = Filter(3).Hue
        Filter4.BackColor = Filter(4).Hue
        Filter5.BackColor = Filter(5).Hue
        Filter6.BackColor = Filter(6).Hue
        Filter7.BackColor = Filter(7).Hue
        Filter8.BackColor = Filter(8).Hue
        Filter9.BackColor = Filter(9).Hue

        ' Fills the per-slot working arrays. In Self Guided mode each slot keeps its own reference
        ' exposures. In any other mode all ten slots take filter 0's pair, to match the single
        ' shared controls.
        For i = 0 To 9
            SlotId(i) = Filter(i).Slot
            ElevPriority(i) = Filter(i).Priority
            'Ticket 159
            If GuiGuiding.Text = "Self Guided" Then
                BrtRefExp(i) = Filter(i).RefExpBright
                FntRefExp(i) = Filter(i).RefExpFaint
            Else
                BrtRefExp(i) = Filter(0).RefExpBright
                FntRefExp(i) = Filter(0).RefExpFaint
            End If
        Next

        ' Runs last so that every visibility rule sees the fully loaded values.
        UpdateGui()

    End Sub

    ''' <summary>
    ''' Recomputes visibility, and a few forced values, from the current text of the type, guiding
    ''' and acquisition controls and the filter count. It reads only the controls and the stored
    ''' GuidingMode, and changes no properties. It can overwrite GuiFOVI, GuiSeqType and GuiGuiding.
    ''' </summary>
    Private Sub UpdateGui()

        ' GuidingMode changes only in UpdateProperties. Choosing a different guiding mode in the
        ' list therefore blanks the FOVI, and OK then refuses to close until a new FOVI is set.
        ' Switching back to the stored mode does not bring the old text back.
        Dim IsCCD As Boolean = (GuiType.Text = "CCD")

        'If we are changing Guiding Mode then wipe off the FOVI
        If Not GuiGuiding.Text = GuidingMode Then GuiFOVI.Text = ""

        'General
        GuiFilters.Visible = IsCCD
        ' A non-CCD camera hides the filter panel and the initial series, plus the 2x2 and 3x3
        ' download overheads. Only the 1x1 overhead box stays visible, and its label is hidden
        ' too.
        GuiInitSeries.Visible = IsCCD
        LblInitSeries.Visible = IsCCD
        Gui2x2Ohd.Visible = IsCCD
        Gui3x3Ohd.Visible = IsCCD
        Gui1x1Lbl.Visible = IsCCD
        Gui2x2Lbl.Visible = IsCCD
        Gui3x3Lbl.Visible = IsCCD

        'Reference Magnitudes
        Dim bMagsAvailable As Boolean = Not (GuiGuiding.Text = "Unguided")
        ' Reference magnitude and preference controls are hidden only when the guiding mode is
        ' Unguided.
        GuiBRefMag.Visible = bMagsAvailable
        GuiFRefMag.Visible = bMagsAvailable
        GuiMagL.Visible = bMagsAvailable
        GuiBRL.Visible = bMagsAvailable
        GuiFRL.Visible = bMagsAvailable
        GuiPref.Visible = bMagsAvailable
        GuiPrefLbl.Visible = bMagsAvailable


        'OA Guide star Exposures
        GuiBRefExp.Visible = (GuiGuiding.Text = "Off Axis Guided") Or (GuiGuiding.Text = "Guidescope")
        GuiFRefExp.Visible = (GuiGuiding.Text = "Off Axis Guided") Or (GuiGuiding.Text = "Guidescope")
        GuiExpL.Visible = (GuiGuiding.Text = "Off Axis Guided") Or (GuiGuiding.Text = "Guidescope")

        'If we are manually acquiring then the sequence is always designated as shuffle.
        GuiSeqType.Text = VB.IIf(GuiAcquire.Text = "CCDSoft", "Shuffle", GuiSeqType.Text)

        'Sequence importing always BelveLix like
        GuiImport.Enabled = (GuiAcquire.Text = "CCDAP")

        'CCDSoft and Maxim slot numbers include Guider as a slot and SBIG filter management.
        FilterProps.GuiSlotGrp.Visible = (GuiAcquire.Text = "CCDSoft") Or (GuiAcquire.Text = "MaximDL")
        ' The FilterProps slot group follows the acquisition choice and its guider group follows
        ' Self Guided. The lines just above force a Shuffle sequence for one acquisition method
        ' and enable import for only one.
        FilterProps.GuiGuiderGrp.Visible = (GuiGuiding.Text = "Self Guided")

        'DSLR cannot guided with an SBIG Autoguider, but CCD to guide with DSLR
        If (GuiGuiding.Text = "Self Guided") And (GuiType.Text = "DSLR") Then GuiGuiding.Text = "Unguided"

        'Cycle through the filters
        Filter0.Visible = (GuiNFltrs.Value > 0)
        ' Slot n is shown when the count is greater than n, so a count of 3 shows slots 0, 1 and 2
        ' and a count of 0 hides them all.
        Filter1.Visible = (GuiNFltrs.Value > 1)
        Filter2.Visible = (GuiNFltrs.Value > 2)
        Filter3.Visible = (GuiNFltrs.Value > 3)
        Filter4.Visible = (GuiNFltrs.Value > 4)
        Filter5.Visible = (GuiNFltrs.Value > 5)
        Filter6.Visible = (GuiNFltrs.Value > 6)
        Filter7.Visible = (GuiNFltrs.Value > 7)
        Filter8.Visible = (GuiNFltrs.Value > 8)
        Filter9.Visible = (GuiNFltrs.Value > 9)

        ' The bin boxes follow the same count rule as the name boxes.
        FltrBin0.Visible = (GuiNFltrs.Value > 0)
        FltrBin1.Visible = (GuiNFltrs.Value > 1)
        FltrBin2.Visible = (GuiNFltrs.Value > 2)
        FltrBin3.Visible = (GuiNFltrs.Value > 3)
        FltrBin4.Visible = (GuiNFltrs.Value > 4)
        FltrBin5.Visible = (GuiNFltrs.Value > 5)
        FltrBin6.Visible = (GuiNFltrs.Value > 6)
        FltrBin7.Visible = (GuiNFltrs.Value > 7)
        FltrBin8.Visible = (GuiNFltrs.Value > 8)
        FltrBin9.Visible = (GuiNFltrs.Value > 9)

        ' The exposure boxes follow the same count rule as the name boxes.
        FltrExp0.Visible = (GuiNFltrs.Value > 0)
        FltrExp1.Visible = (GuiNFltrs.Value > 1)
        FltrExp2.Visible = (GuiNFltrs.Value > 2)
        FltrExp3.Visible = (GuiNFltrs.Value > 3)
        FltrExp4.Visible = (GuiNFltrs.Value > 4)
        FltrExp5.Visible = (GuiNFltrs.Value > 5)
        FltrExp6.Visible = (GuiNFltrs.Value > 6)
        FltrExp7.Visible = (GuiNFltrs.Value > 7)
        FltrExp8.Visible = (GuiNFltrs.Value > 8)
        FltrExp9.Visible = (GuiNFltrs.Value > 9)

        ' Each slot's bin and exposure boxes take the background colour of its name box, which
        ' holds the filter's colour.
        FltrBin0.BackColor = Filter0.BackColor
        FltrBin1.BackColor = Filter1.BackColor
        FltrBin2.BackColor = Filter2.BackColor
        FltrBin3.BackColor = Filter3.BackColor
        FltrBin4.BackColor = Filter4.BackColor
        FltrBin5.BackColor = Filter5.BackColor
        FltrBin6.BackColor = Filter6.BackColor
        FltrBin7.BackColor = Filter7.BackColor
        FltrBin8.BackColor = Filter8.BackColor
        FltrBin9.BackColor = Filter9.BackColor

        ' Exposure boxes copy the name box's colour in the same way, so the whole row of a slot
        ' shares one colour.
        FltrExp0.BackColor = Filter0.BackColor
        FltrExp1.BackColor = Filter1.BackColor
        FltrExp2.BackColor = Filter2.BackColor
        FltrExp3.BackColor = Filter3.BackColor
        FltrExp4.BackColor = Filter4.BackColor
        FltrExp5.BackColor = Filter5.BackColor
        FltrExp6.BackColor = Filter6.BackColor
        FltrExp7.BackColor = Filter7.BackColor
        FltrExp8.BackColor = Filter8.BackColor
        FltrExp9.BackColor = Filter9.BackColor

        ' Repaints the form after the visibility and colour changes.
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Copies the controls back into the camera properties, the reverse of CameraSetup. All ten
    ''' filter slots are written even when FilterCount is smaller, so hidden slots keep their values
    ''' for later use.
    ''' </summary>
    Private Sub UpdateProperties()

        'Camera
        CamName = VB.Trim(Text)
        CamType = GuiType.Text
        SeqType = GuiSeqType.Text
        Acquisition = GuiAcquire.Text
        GuidingMode = GuiGuiding.Text
        GuidingPref = GuiPref.Text
        RefMagBright = GuiBRefMag.Value
        RefMagFaint = GuiFRefMag.Value
        InitPA = GuiInitAngle.Value
        Rotator = GuiRotator.CheckState
        InitialSeries = GuiInitSeries.Text
        FOVI = GuiFOVI.Text
        Radius = GuiRadius
        Angle = GuiAngle
        OffsetX = GuiOffsetX
        OffsetY = GuiOffsetY
        ' The filter count box's value is converted to an integer for FilterCount, which Export
        ' uses as its loop bound.
        FilterCount = CInt(GuiNFltrs.Value)
        Download1x1 = Gui1x1Ohd.Value
        Download2x2 = Gui2x2Ohd.Value
        Download3x3 = Gui3x3Ohd.Value
        Overhead = GuiOverhead.Value

        'Filters
        Filter(0).Name = Filter0.Text
        Filter(1).Name = Filter1.Text
        Filter(2).Name = Filter2.Text
        Filter(3).Name = Filter3.Text
        Filter(4).Name = Filter4.Text
        Filter(5).Name = Filter5.Text
        Filter(6).Name = Filter6.Text
        Filter(7).Name = Filter7.Text
        Filter(8).Name = Filter8.Text
        Filter(9).Name = Filter9.Text

        Filter(0).Bin = FltrBin0.Value
        Filter(1).Bin = FltrBin1.Value
        Filter(2).Bin = FltrBin2.Value
        Filter(3).Bin = FltrBin3.Value
        Filter(4).Bin = FltrBin4.Value
        Filter(5).Bin = FltrBin5.Value
        Filter(6).Bin = FltrBin6.Value
        Filter(7).Bin = FltrBin7.Value
        Filter(8).Bin = FltrBin8.Value
        Filter(9).Bin = FltrBin9.Value

        Filter(0).Secs = FltrExp0.Value
        Filter(1).Secs = FltrExp1.Value
        Filter(2).Secs = FltrExp2.Value
        Filter(3).Secs = FltrExp3.Value
        Filter(4).Secs = FltrExp4.Value
        Filter(5).Secs = FltrExp5.Value
        Filter(6).Secs = FltrExp6.Value
        Filter(7).Secs = FltrExp7.Value
        Filter(8).Secs = FltrExp8.Value
        Filter(9).Secs = FltrExp9.Value

        Filter(0).Hue = Filter0.BackColor
        Filter(1).Hue = Filter1.BackColor
        Filter(2).Hue = Filter2.BackColor
        Filter(3).Hue = Filter3.BackColor
        Filter(4).Hue = Filter4.BackColor
        Filter(5).Hue = Filter5.BackColor
        Filter(6).Hue = Filter6.BackColor
        Filter(7).Hue = Filter7.BackColor
        Filter(8).Hue = Filter8.BackColor
        Filter(9).Hue = Filter9.BackColor


        ' Slot and priority come back from the working arrays. Reference exposures come from those
        ' arrays only in Self Guided mode. Otherwise every slot gets the shared control values,
        ' for example bright 5 and faint 30 on all ten slots.
        For i = 0 To 9
            Filter(i).Slot = SlotId(i)
            Filter(i).Priority = ElevPriority(i)

            'Ticket159
            If GuidingMode = "Self Guided" Then
                Filter(i).RefExpBright = BrtRefExp(i)
                Filter(i).RefExpFaint = FntRefExp(i)
            Else
                Filter(i).RefExpBright = GuiBRefExp.Value
                Filter(i).RefExpFaint = GuiFRefExp.Value
            End If
        Next

    End Sub

    ''' <summary>
    ''' Requires a FOVI before saving. The popup is centred on the dialog. With the dialog at X 100
    ''' and 600 wide, and a popup 200 wide, it opens at 100 + 300 - 100 = 300.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If GuiFOVI.Text = "" Then
            PopUp.Launch("You must choose and calibrate an FOVI", Me.Location.X + Me.Size.Width / 2 - PopUp.Size.Width / 2, _
                          Me.Location.Y + Me.Size.Height / 2 - PopUp.Size.Height / 2)
        Else
            UpdateProperties()
            ' The profile path is the camera folder string joined directly to the camera name plus
            ' ".xml". Renaming the camera therefore saves to a new file.
            If Not Export(Main.Folder_Cameras & CamName & ".xml") Then
                PopUp.Launch("The camera profile could not be saved", Me.Location.X + Me.Size.Width / 2 - PopUp.Size.Width / 2, _
                              Me.Location.Y + Me.Size.Height / 2 - PopUp.Size.Height / 2)
            End If
            ' The dialog closes with OK even when the save failed. By then the in-memory
            ' properties already hold the edited values.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' UpdateProperties is not called here, so control edits are discarded and the camera
    ''' properties keep their previous values.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub GuiNxPixels_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        UpdateGui()
    End Sub
    Private Sub GuiNyPixels_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        UpdateGui()
    End Sub
    Private Sub GuiPixSize_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        UpdateGui()
    End Sub
    Private Sub GuiFocLen_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        UpdateGui()
    End Sub
    ''' <summary>
    ''' Changing the acquisition method, sequence type, camera type, guiding mode or filter count
    ''' re-runs UpdateGui, so visibility always follows the current choices.
    ''' </summary>
    Private Sub GuiAcquire_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuiAcquire.SelectedIndexChanged
        UpdateGui()
    End Sub
    Private Sub GuiSeqType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuiSeqType.SelectedIndexChanged
        UpdateGui()
    End Sub
    Private Sub GuiType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuiType.SelectedIndexChanged
        UpdateGui()
    End Sub
    Private Sub GuiGuiding_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuiGuiding.SelectedIndexChanged
        UpdateGui()
    End Sub
    Private Sub GuiNFltrs_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuiNFltrs.ValueChanged
        UpdateGui()
    End Sub
    ''' <summary>
    ''' Sets the FOVI through GetFOVI. An empty FOVI blocks OK.
    ''' </summary>
    Private Sub GuiGetSky6FOVI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuiGetSky6FOVI.Click
        GetFOVI()
    End Sub

#End Region

#End Region

End Class
End Namespace
