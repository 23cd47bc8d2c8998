' Holds an observing plan of up to 20 targets, each with up to 20 exposure series, and turns it
' into a readable summary and into input files for several acquisition programs. Init must run
' before the plan is filled or exported, because it creates and resets every target and series
' object and takes default start values from Session. ExportText builds the summary from the plan
' plus shared Session, Camera and Main values. Export always writes that summary to a .log file.
' It then picks one further output from Camera.Acquisition: a DataSet XML file, a live CCDSoft
' colour sequence over COM, MaxIm DL .seq files, an ACP text plan or a CCDCommander target list.
Imports Microsoft.VisualBasic.FileIO
Imports System.IO
Imports System.Xml
Imports Microsoft.VisualBasic.PowerPacks

Namespace CCDNavigator
''' <summary>
''' NTargets counts the leading entries of List that are in use; every loop below walks indices 0 to
''' NTargets - 1 and ignores the rest.
''' </summary>
Public Class PlanClass

    Public NTargets As Integer ' number of targets in the plan (maximum 20)
    ''' <summary>
    ''' Declared with upper bound 20, but Init creates objects at indices 0 to 19 only.
    ''' </summary>
    Public List(20) As TargetPlan ' array of targets in the plan
    ''' <summary>
    ''' ExportText and Export compare this with the exact strings "Unguided", "Self Guided",
    ''' "Guidescope" and "Off Axis Guided", so only an exact match selects the matching guide text
    ''' or column.
    ''' </summary>
    Public GuideMode As String ' unguided / self guided / on axis guided (string based on observatory type)

    ' This Class describes a series
    Public Class SeriesClass

        Public Filter As String = "" ' Filter name
        ''' <summary>
        ''' Slot is treated as 1-based: the CCDSoft and MaxIm DL exports subtract 1 before sending
        ''' it, so slot 1 goes out as 0.
        ''' </summary>
        Public Slot As Integer = 0 ' filter wheel slot
        Public Priority As Integer = 0 ' priority of this series set to 1 by migration procedure
        ''' <summary>
        ''' The CCDSoft export splits this into whole minutes and leftover seconds, while the MaxIm
        ''' DL and ACP exports round it to whole seconds with FormatNumber(..., 0).
        ''' </summary>
        Public Exposure As Double = 0 ' Exposure time in seconds)
        Public Bin As Integer = 0 ' Binning
        Public Count As Integer = 0 ' nunber of frames to be taken
        Public GuideExp As Double = 0 ' exposure time for the guide image 

        ''' <summary>
        ''' Resets every field; Bin is set to 1 rather than the declared 0, so a freshly initialised
        ''' series reads as 1x1 binning.
        ''' </summary>
        Public Sub Init()

            Filter = ""
            Slot = 0
            Priority = 0
            Exposure = 0
            Bin = 1
            Count = 0
            GuideExp = 0

        End Sub

    End Class

    ' This class describes a target in the Plan
    Public Class TargetPlan

        Public StartDate As Date ' Date of the start of action on the object
        ''' <summary>
        ''' The ACP export shifts this value by (Observatory.Zone + DST)/24 and wraps it into 0 to
        ''' 1, so it is handled there as a fraction of a day.
        ''' </summary>
        Public StartTime As Double ' time in UT to start work on the object
        Public Transit As Double ' time in UT when the object is on the meridian (transit)

        Public ID As String ' target ID
        Public RA As Double ' J2000 RA (hrs)
        Public DC As Double ' J2000 DEC (degrees)
        Public PA As Double ' Position Angle
        Public GuideStar As String ' ID of guide star
        Public GuideMag As Double ' magnitude of guide star
        Public Repeat As Integer ' Number of times to repeat the whole sequence
        Public SeriesType As String ' Stacked / Cycled / Shuffled 
        Public NSeries As Integer ' number of series it this set
        ''' <summary>
        ''' Only the first NSeries entries take part in ExportText and Export; the loops stop at
        ''' NSeries - 1.
        ''' </summary>
        Public Series(20) As SeriesClass ' array of series, maximum 20

        ' initialize a plan
        Public Sub Init()

            ' The start date and both times default to the session's date and start, so an
            ' unscheduled target still carries session values.
            StartDate = Session.SessDate
            StartTime = Session.SessStart
            Transit = Session.SessStart
            ID = ""
            RA = 0
            DC = 0
            PA = 0
            GuideStar = ""
            GuideMag = 0
            Repeat = 0
            SeriesType = ""
            NSeries = 0
            ' A new SeriesClass is created for each of indices 0 to 19, so Init also discards any
            ' series data this target held before.
            For i As Integer = 0 To 19
                Dim SC As New SeriesClass
                Series(i) = SC
                Series(i).Init()

            Next

        End Sub


    End Class

    ' initialize the list of targets
    Public Sub Init()

        ' Zeroing NTargets and replacing all 20 targets with new objects clears the whole plan,
        ' including GuideMode below.
        NTargets = 0
        For i As Integer = 0 To 19
            Dim TP As New TargetPlan
            List(i) = TP
            List(i).Init()

        Next
        GuideMode = ""

    End Sub

    ' produces an text string that contains the description of the target list
    Public Function ExportText() As String

        ' The text is built in order: a version and registration header, a line with target count,
        ' session date and camera, the sun and dark times, then one block per target followed by a
        ' blank line.
        Dim Txt As String
        Dim it As Integer
        Dim iSeries As Integer

        Txt = "CCDNavigator Version " + Main.ApVersion + ControlChars.Tab + ControlChars.Tab + Main.Registration + ControlChars.CrLf + ControlChars.CrLf

        ' IIf picks the wording by count: 1 gives "1 target for", 2 or more give, for example, "2
        ' targets for".
        Txt += _
        NTargets.ToString + IIf(NTargets > 1, " targets for ", " target for ") + _
        Session.SessDate.ToShortDateString + " using " + _
        Camera.CamName + " " + _
        Camera.CamType + ControlChars.CrLf + ControlChars.CrLf

        Txt += "Sunset " + Session.SunSet.ToLTUT + "   Dark Start " + Session.DarkStart.ToLTUT + _
            "   Dark End " + Session.DarkEnd.ToLTUT + _
            "   Sunrise " + Session.SunRise.ToLTUT + ControlChars.CrLf + ControlChars.CrLf

        For it = 0 To (NTargets - 1)

            Txt += List(it).ID + " Starts at " + List(it).StartTime.ToLTUT + " Transits at " + List(it).Transit.ToLTUT + ControlChars.CrLf
            Txt += ControlChars.Tab + "RA = " + List(it).RA.ToRA + "   DEC = " + List(it).DC.ToDEC + "   PA = " + FormatNumber(List(it).PA, 1) + ControlChars.CrLf
            ' "Unguided" gives " operation"; any other mode names the guide star and its
            ' magnitude. Only "Guidescope" and "Off Axis Guided" add a guide exposure, and that
            ' value always comes from the target's first series.
            Txt += ControlChars.Tab + GuideMode + _
            IIf(GuideMode = "Unguided", " operation", " using " + List(it).GuideStar + "  Mag " + FormatNumber(List(it).GuideMag, 2)) + _
            IIf(GuideMode = "Guidescope" Or GuideMode = "Off Axis Guided", " Exposure " + FormatNumber(List(it).Series(0).GuideExp, 2) + " secs", "") + ControlChars.CrLf

            ' The heading with SeriesType is left out for DSLR cameras and for targets with no
            ' series; only "Shuffle" mentions the repeat count, e.g. Repeat 3 gives "Shuffle
            ' sequence repeats 3 times:".
            If Camera.CamType <> "DSLR" And List(it).NSeries > 0 Then
                Txt += ControlChars.Tab + List(it).SeriesType + IIf(List(it).SeriesType = "Shuffle", " sequence repeats " + List(it).Repeat.ToString + " times:", " sequence is:") + ControlChars.CrLf
            End If
            For iSeries = 0 To (List(it).NSeries - 1)
                ' DSLR lines use one tab and show neither filter nor binning; other cameras get
                ' two tabs and binning shown as, for example, "2x2". Both add a per-series guider
                ' time only in "Self Guided" mode.
                If Camera.CamType = "DSLR" Then
                    ' DSLR imaging is always unguided in durations of the exposure time. 
                    Txt += ControlChars.Tab + FormatNumber(List(it).Series(iSeries).Count, 0) + " frames of " + FormatNumber(List(it).Series(iSeries).Exposure, 2) + " secs " + _
                    IIf(GuideMode = "Self Guided", " Guider " + FormatNumber(List(it).Series(iSeries).GuideExp, 2) + " secs", "") + ControlChars.CrLf

                Else
                    Txt += ControlChars.Tab + ControlChars.Tab + List(it).Series(iSeries).Filter + " filter for " + FormatNumber(List(it).Series(iSeries).Count, 0) + " frames of " + _
                    FormatNumber(List(it).Series(iSeries).Exposure, 2) + " secs Binned " + List(it).Series(iSeries).Bin.ToString + "x" + List(it).Series(iSeries).Bin.ToString + _
                    IIf(GuideMode = "Self Guided", " Guider " + FormatNumber(List(it).Series(iSeries).GuideExp, 2) + " secs", "") + ControlChars.CrLf

                End If
            Next

            ' The extra line break separates one target's block from the next.
            Txt += ControlChars.CrLf

        Next

        ExportText = Txt

    End Function

    ' Export a plan
    Public Sub Export(ByVal NAME)

        ' NAME has no extension

        ' the command format for ACP is as follows:
        '
        '#waituntil 1, 20xx-mm-dd xx:xx:xx 
        '#binning x
        '#interval xxx
        '#posang xxx.x
        '#filter R 
        '#repeat 1
        ' targetname <TAB> rahrs as hh:mm:ss.s <TAB> dec as +-dd:mm:ss.s
        '#filter V
        '#repeat 2
        '#posang 
        ' targetname <TAB> rahrs as hh:mm:ss.s <TAB> dec as +-dd:mm:ss.s
        ' etc.

        Dim File As Object = CreateObject("Scripting.FileSystemObject")
        ' F is reused for every output file below. In the FileSystemObject OpenTextFile call, mode
        ' 2 opens for writing and replaces existing contents, and the third argument lets a
        ' missing file be created.
        Dim F As Object

        ' export the plan as a simple text file
        F = File.OpenTextFile(NAME + ".log", 2, 1)
        ' The .log summary is written for every acquisition type before any of the branches below
        ' runs.
        F.writeline(ExportText)
        F.close()

        'Generate an "ARFF" XML input file for Weka
        If Camera.Acquisition = "CCDAP" Then

            Dim iTarget As Integer
            Dim iSeries As Integer
            ' One DataTable row is made per series of each target. The DataColumns are created
            ' without a type, so every value is stored as a string.
            Dim WekaData As New DataSet
            Dim WekaTable As New DataTable
            Dim WekaRow As DataRow
            Dim Order As Integer

            WekaTable.Columns.Add(New DataColumn("STARTDATE"))
            WekaTable.Columns.Add(New DataColumn("STARTTIME"))
            WekaTable.Columns.Add(New DataColumn("TARGET"))
            WekaTable.Columns.Add(New DataColumn("ID"))
            WekaTable.Columns.Add(New DataColumn("RA"))
            WekaTable.Columns.Add(New DataColumn("DC"))
            WekaTable.Columns.Add(New DataColumn("ANGLE"))
            WekaTable.Columns.Add(New DataColumn("REPEAT"))
            WekaTable.Columns.Add(New DataColumn("FRAME"))
            WekaTable.Columns.Add(New DataColumn("FILTER"))
            WekaTable.Columns.Add(New DataColumn("EXPOSURE"))
            WekaTable.Columns.Add(New DataColumn("BINNING"))
            WekaTable.Columns.Add(New DataColumn("COUNT"))
            ' The GUIDE column is added and filled under the same GuideMode test; this keeps them
            ' in step, since setting a DataRow value for a column that does not exist throws.
            If GuideMode <> "Unguided" Then WekaTable.Columns.Add(New DataColumn("GUIDE"))
            For iTarget = 0 To (NTargets - 1)

                ' Order restarts at 0 for each target, so FRAME numbers the series within one
                ' target, and the next target's first series is again 0.
                Order = 0

                For iSeries = 0 To (List(iTarget).NSeries - 1)

                    WekaRow = WekaTable.NewRow

                    WekaRow("STARTDATE") = List(iTarget).StartDate.ToShortDateString
                    WekaRow("STARTTIME") = List(iTarget).StartTime.ToHM
                    ' TARGET holds the target's 0-based position in List, not its ID.
                    WekaRow("TARGET") = iTarget.ToString
                    WekaRow("ID") = List(iTarget).ID
                    WekaRow("RA") = FormatNumber(List(iTarget).RA, 8)
                    WekaRow("DC") = FormatNumber(List(iTarget).DC, 8)
                    WekaRow("ANGLE") = FormatNumber(List(iTarget).PA, 1)
                    WekaRow("REPEAT") = List(iTarget).Repeat.ToString
                    WekaRow("FRAME") = Order.ToString

                    ' DSLR rows get an empty FILTER whatever filter the series holds.
                    If Camera.CamType = "DSLR" Then
                        WekaRow("FILTER") = ""
                    Else
                        WekaRow("FILTER") = List(iTarget).Series(iSeries).Filter
                    End If

                    WekaRow("EXPOSURE") = List(iTarget).Series(iSeries).Exposure.ToString
                    WekaRow("BINNING") = List(iTarget).Series(iSeries).Bin.ToString
                    WekaRow("COUNT") = List(iTarget).Series(iSeries).Count.ToString

                    If GuideMode <> "Unguided" Then WekaRow("GUIDE") = FormatNumber(List(iTarget).Series(iSeries).GuideExp, 3)

                    WekaTable.Rows.Add(WekaRow)
                    Order += 1

                Next

            Next

            WekaData.Tables.Add(WekaTable)

            ' write the output to a file.
            Try
                ' WriteSchema stores the table's schema in NAME.xml next to the data. A write
                ' failure only shows a message, and the DataSet and table are still disposed
                ' afterwards.
                WekaData.WriteXml(NAME + ".xml", XmlWriteMode.WriteSchema)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            WekaData.Dispose()
            WekaTable.Dispose()

        End If

        ' export to CCDSoft sequence
        If Camera.Acquisition = "CCDSoft" Then

            Dim CCDSoftCamera As Object
            ' These locals are Objects so they can index the late-bound CCDSoft arrays. Values 1
            ' to 4 pick which LRGBArray entry is read and written back, and MinCol to NFramesCol
            ' index fields inside each entry.
            Dim LumCol As Object = 1
            Dim RedCol As Object = 2
            Dim GreenCol As Object = 3
            Dim BlueCol As Object = 4
            Dim LumFilter As Object = "L"
            Dim RedFilter As Object = "R"
            Dim GreenFilter As Object = "G"
            Dim BlueFilter As Object = "B"
            Dim MinCol As Object = 0
            Dim SecCol As Object = 1
            Dim DelayCol As Object = 2
            Dim XBinCol As Object = 3
            Dim YBinCol As Object = 4
            Dim FilterCol As Object = 5
            Dim TypeCol As Object = 6
            Dim NFramesCol As Object = 7
            ' A fixed 3.0 that goes into DelayCol of every entry, independent of the series' own
            ' GuideExp values.
            Dim GuideExp As Object = 3.0
            Dim LumArray As Object
            Dim RedArray As Object
            Dim GreenArray As Object
            Dim BlueArray As Object
            Dim iTarget As Integer
            Dim iSeries As Integer

            For iTarget = 0 To (NTargets - 1)
                ' Targets are offered one at a time. The first one answered Yes is sent and the
                ' Return at the end finishes Export, so at most one target goes to CCDSoft per
                ' call. Answering No to all sends nothing.
                If MsgBox("Export " + List(iTarget).ID + " to CCDSoft?", vbYesNo) = vbYes Then
                    ' open the camera
                    Try
                        ' The camera is created late-bound; if creation fails, a popup is shown
                        ' and Export ends.
                        CCDSoftCamera = CreateObject("CCDSoft.Camera")
                    Catch ex As Exception
                        PopUp.Launch("CCDSoft not installed", Main.Location.X + Main.Width / 2, Main.Location.Y + Main.Height / 2)
                        Return
                    End Try

                    ' The four current entries are read first so that their filter positions can
                    ' be turned into names; series are matched below by these names, not by slot
                    ' number.
                    LumArray = CCDSoftCamera.LRGBArray(LumCol)
                    RedArray = CCDSoftCamera.LRGBArray(RedCol)
                    GreenArray = CCDSoftCamera.LRGBArray(GreenCol)
                    BlueArray = CCDSoftCamera.LRGBArray(BlueCol)

                    ' read the filter names of the slots
                    LumFilter = CCDSoftCamera.szFilterName(LumArray(FilterCol))
                    RedFilter = CCDSoftCamera.szFilterName(RedArray(FilterCol))
                    GreenFilter = CCDSoftCamera.szFilterName(GreenArray(FilterCol))
                    BlueFilter = CCDSoftCamera.szFilterName(BlueArray(FilterCol))

                    ' zero the arrays for no filter 
                    LumArray(MinCol) = 0.0
                    ' Each entry is reset to zero exposure, 1x1 binning and zero frames before
                    ' matching, so a colour that no series names stays empty; FilterCol keeps the
                    ' value read from CCDSoft.
                    LumArray(SecCol) = 0.0
                    LumArray(DelayCol) = CDbl(GuideExp)
                    LumArray(XBinCol) = 1
                    LumArray(YBinCol) = 1
                    LumArray(TypeCol) = 0
                    LumArray(NFramesCol) = 0

                    RedArray(MinCol) = 0.0
                    RedArray(SecCol) = 0.0
                    RedArray(DelayCol) = CDbl(GuideExp)
                    RedArray(XBinCol) = 1
                    RedArray(YBinCol) = 1
                    RedArray(TypeCol) = 0
                    RedArray(NFramesCol) = 0

                    GreenArray(MinCol) = 0.0
                    GreenArray(SecCol) = 0.0
                    GreenArray(DelayCol) = CDbl(GuideExp)
                    GreenArray(XBinCol) = 1
                    GreenArray(YBinCol) = 1
                    GreenArray(TypeCol) = 0
                    GreenArray(NFramesCol) = 0

                    BlueArray(MinCol) = 0.0
                    BlueArray(SecCol) = 0.0
                    BlueArray(DelayCol) = CDbl(GuideExp)
                    BlueArray(XBinCol) = 1
                    BlueArray(YBinCol) = 1
                    BlueArray(TypeCol) = 0
                    BlueArray(NFramesCol) = 0

                    ' check whether this plan will fit in the available 4 slots of the filter wheel.
                    If List(iTarget).NSeries > 4 Then
                        ' Four entries cannot hold more than four series, so the export stops here
                        ' before anything is written back to CCDSoft.
                        PopUp.Launch("Too many active filters for CCDSoft", Main.Location.X + Main.Width / 2, Main.Location.Y + Main.Height / 2)
                        Return
                    End If

                    ' configure the parameters for the sequence.
                    CCDSoftCamera.ColorSeries = List(iTarget).Repeat
                    ' enter the data for each filter
                    For iSeries = 0 To (List(iTarget).NSeries - 1)
                        ' Each of the four passes scans all series for one filter name. A series
                        ' matching none of the four names is left out, and if two series share a
                        ' name, the later one wins.
                        If List(iTarget).Series(iSeries).Filter = LumFilter Then
                            ' Exposure is split into minutes and seconds: 150 s gives
                            ' Floor(150/60) = 2 minutes and 150 - 120 = 30 seconds.
                            LumArray(MinCol) = Math.Floor(List(iTarget).Series(iSeries).Exposure / 60)
                            LumArray(SecCol) = List(iTarget).Series(iSeries).Exposure - 60 * (Math.Floor(List(iTarget).Series(iSeries).Exposure / 60))
                            LumArray(XBinCol) = List(iTarget).Series(iSeries).Bin
                            LumArray(YBinCol) = List(iTarget).Series(iSeries).Bin
                            ' Subtracting 1 turns the plan's 1-based slot into the same numbering
                            ' that was read from FilterCol; slot 1 becomes 0.
                            LumArray(FilterCol) = List(iTarget).Series(iSeries).Slot - 1
                            LumArray(TypeCol) = 1 'reset at start of sequence
                            LumArray(NFramesCol) = List(iTarget).Series(iSeries).Count
                        End If
                    Next
                    For iSeries = 0 To (List(iTarget).NSeries - 1)
                        If List(iTarget).Series(iSeries).Filter = RedFilter Then
                            RedArray(MinCol) = Math.Floor(List(iTarget).Series(iSeries).Exposure / 60)
                            RedArray(SecCol) = List(iTarget).Series(iSeries).Exposure - 60 * (Math.Floor(List(iTarget).Series(iSeries).Exposure / 60))
                            RedArray(XBinCol) = List(iTarget).Series(iSeries).Bin
                            RedArray(YBinCol) = List(iTarget).Series(iSeries).Bin
                            RedArray(FilterCol) = List(iTarget).Series(iSeries).Slot - 1
                            RedArray(TypeCol) = 1 'reset at start of sequence
                            RedArray(NFramesCol) = List(iTarget).Series(iSeries).Count
                        End If
                    Next
                    For iSeries = 0 To (List(iTarget).NSeries - 1)
                        If List(iTarget).Series(iSeries).Filter = GreenFilter Then
                            GreenArray(MinCol) = Math.Floor(List(iTarget).Series(iSeries).Exposure / 60)
                            GreenArray(SecCol) = List(iTarget).Series(iSeries).Exposure - 60 * (Math.Floor(List(iTarget).Series(iSeries).Exposure / 60))
                            GreenArray(XBinCol) = List(iTarget).Series(iSeries).Bin
                            GreenArray(YBinCol) = List(iTarget).Series(iSeries).Bin
                            GreenArray(FilterCol) = List(iTarget).Series(iSeries).Slot - 1
                            GreenArray(TypeCol) = 1 'reset at start of sequence
                            GreenArray(NFramesCol) = List(iTarget).Series(iSeries).Count
                        End If
                    Next
                    For iSeries = 0 To (List(iTarget).NSeries - 1)
                        If List(iTarget).Series(iSeries).Filter = BlueFilter Then
                            BlueArray(MinCol) = Math.Floor(List(iTarget).Series(iSeries).Exposure / 60)
                            BlueArray(SecCol) = List(iTarget).Series(iSeries).Exposure - 60 * (Math.Floor(List(iTarget).Series(iSeries).Exposure / 60))
                            BlueArray(XBinCol) = List(iTarget).Series(iSeries).Bin
                            BlueArray(YBinCol) = List(iTarget).Series(iSeries).Bin
                            BlueArray(FilterCol) = List(iTarget).Series(iSeries).Slot - 1
                            BlueArray(TypeCol) = 1 'reset at start of sequence
                            BlueArray(NFramesCol) = List(iTarget).Series(iSeries).Count
                        End If
                    Next

                    ' send the data to CCDSoft
                    CCDSoftCamera.LRGBArray(LumCol) = LumArray
                    CCDSoftCamera.LRGBArray(RedCol) = RedArray
                    CCDSoftCamera.LRGBArray(GreenCol) = GreenArray
                    CCDSoftCamera.LRGBArray(BlueCol) = BlueArray
                    ' Leaving here after the write-back means no later target is offered in this
                    ' call.
                    Return
                End If
            Next

        End If

        ' export to MaxIm DL Sequence

        If Camera.Acquisition = "MaximDL" Then

            Dim Seq As String
            Dim Slot As Integer
            Dim iTarget As Integer
            Dim iSeries As Integer

            Slot = 1

            For iTarget = 0 To (NTargets - 1)
                ' create a sequence file
                Try
                    ' Each target gets its own file, NAME-ID.seq; if it cannot be opened, a
                    ' message is shown and Export ends.
                    F = File.OpenTextFile(NAME + "-" + List(iTarget).ID + ".seq", 2, 1)
                Catch ex As Exception
                    MsgBox(ex.Message)
                    Return

                End Try
                Slot = 1
                For iSeries = 0 To (List(iTarget).NSeries - 1)
                    Seq = FormatNumber(Slot, 0) + ","
                    Seq += "X,"
                    Seq += FormatNumber(List(iTarget).Series(iSeries).Slot - 1, 0) + ","
                    Seq += "0,"
                    Seq += FormatNumber(Slot, 0) + ","
                    Seq += FormatNumber(List(iTarget).Series(iSeries).Exposure, 0) + ","
                    Seq += FormatNumber(List(iTarget).Series(iSeries).Bin, 0) + ","
                    Seq += FormatNumber(List(iTarget).Series(iSeries).Count * List(iTarget).Repeat, 0) + ControlChars.CrLf
                    ' Only the first 16 lines are written, but Slot keeps counting so that the
                    ' truncation warning below can fire.
                    If Slot <= 16 Then
                        F.write(Seq)
                    End If
                    Slot += 1
                Next

                ' Order,0 is written when the target repeats more than once and Order,1 otherwise.
                If List(iTarget).Repeat > 1 Then
                    Seq = "Order,0" + ControlChars.CrLf
                Else
                    Seq = "Order,1" + ControlChars.CrLf
                End If
                Seq += "Delay,5" + ControlChars.CrLf
                Seq += "StartDelay,0" + ControlChars.CrLf
                Seq += "LockRepeat,0" + ControlChars.CrLf
                Seq += "LockScript,0" + ControlChars.CrLf
                Seq += "RepeatAll,0" + ControlChars.CrLf
                ' The doubled quotes inside the literal produce ScriptAll,"" in the file.
                Seq += "ScriptAll,""""" + ControlChars.CrLf

                Try
                    F.write(Seq)
                Catch ex As Exception
                    MsgBox(ex.Message)
                    F.close()
                    Return
                End Try
                F.close()
                ' After the loop Slot equals NSeries + 1, so a value above 17 means more than 16
                ' series were dropped to 16; 18 series leave Slot at 19.
                If Slot > 17 Then PopUp.Launch("Warning: Sequence was truncated to 16 slots", Main.Location.X + Main.Width / 2, Main.Location.Y + Main.Height / 2)

            Next

        End If

        ' Export to ACP text file

        If Camera.Acquisition = "ACP" Then

            Dim Txt As String
            Dim it As Integer

            Try
                ' All targets go into one NAME.txt, which stays open through the loop and is
                ' closed once at the end.
                F = File.OpenTextFile(NAME + ".txt", 2, 1)
            Catch ex As Exception
                MsgBox(ex.Message)
                Return

            End Try

            For it = 0 To (NTargets - 1)

                ' zero in on UT hour = 1 using waituntil
                Dim SD As Date
                Dim ST As Double
                SD = Session.SessDate
                ' For example, StartTime 0.95 with Zone -5 and DST 0 gives 0.95 + 5/24 ≈ 1.158;
                ' that is at least 1, so the date moves forward a day and ST becomes ≈ 0.158.
                ST = List(it).StartTime - (Observatory.Zone + DST(Session.SessDate)) / 24
                ' A roll past midnight in either direction moves the date by one day and brings
                ' the time back into the range 0 to 1.
                If ST >= 1 Then
                    SD = DateAdd(DateInterval.Day, 1, SD)
                    ST -= 1
                ElseIf ST < 0 Then
                    SD = DateAdd(DateInterval.Day, -1, SD)
                    ST += 1
                End If

                ' The date SD is joined into the string by its default string conversion, and ST
                ' is formatted by ToHM.
                Txt = "#waituntil 1, " + SD + " " + ST.ToHM + "  ; date and time in UTC" + ControlChars.CrLf
                F.write(Txt)

                Txt = "; Entire sequence repeated " + FormatNumber(List(it).Repeat, 0) + " times" + ControlChars.CrLf
                Try
                    F.write(Txt)
                Catch ex As Exception
                    MsgBox(ex.Message)
                    F.close()
                    Return

                End Try

                Dim iRepeat As Integer
                Dim iSeries As Integer
                ' Every repeat writes all series blocks again, so Repeat 2 with 3 series gives 6
                ' blocks. Repeat 0 leaves only the waituntil and comment lines for that target.
                For iRepeat = 0 To (List(it).Repeat - 1)
                    For iSeries = 0 To (List(it).NSeries - 1)
                        Txt = ""
                        Txt += "#interval " + FormatNumber(List(it).Series(iSeries).Exposure, 0) + ControlChars.CrLf
                        Txt += "#binning " + FormatNumber(List(it).Series(iSeries).Bin, 0) + ControlChars.CrLf
                        Txt += "#repeat " + FormatNumber(List(it).Series(iSeries).Count, 0) + ControlChars.CrLf
                        ' Position angle and filter are restated in every block, so each block
                        ' carries its full settings before the target line.
                        Txt += "#posang " + FormatNumber(List(it).PA, 1) + ControlChars.CrLf
                        Txt += "#filter " + List(it).Series(iSeries).Filter + ControlChars.CrLf

                        Txt += List(it).ID + ControlChars.Tab + List(it).RA.ToRA + ControlChars.Tab + List(it).DC.ToDEC + ControlChars.CrLf

                        ' On a write failure the file is closed and Export ends, leaving the lines
                        ' already written in place.
                        Try
                            F.write(Txt)
                        Catch ex As Exception
                            MsgBox(ex.Message)
                            F.close()
                            Return
                        End Try

                    Next
                Next

            Next

            F.close()

        End If

        ' export as CCDCommander Plan

        If Camera.Acquisition = "CCDC" Then

            Dim Txt As String
            Dim it As Integer

            ' CCDCommander does not use FITS keywords, nor does it accept comments
            ' CCDCommander uses simplified coordinates, decimal format

            Try
                ' Writes the same NAME.txt name as the ACP branch; only one of the two runs,
                ' because each tests a different Acquisition value.
                F = File.OpenTextFile(NAME + ".txt", 2, 1)
            Catch ex As Exception
                MsgBox(ex.Message)
                Return

            End Try

            For it = 0 To (NTargets - 1)

                ' One line per target with RA and DC in plain decimal from ToString, e.g. ID "M1",
                ' RA 5.5, DC 22 gives "M1, 5.5, 22"; series, position angle and start times are
                ' not written.
                Txt = List(it).ID + ", " + List(it).RA.ToString + ", " + List(it).DC.ToString + ControlChars.CrLf

                Try
                    F.write(Txt)
                Catch ex As Exception
                    MsgBox(ex.Message)
                    F.close()
                    Return
                End Try

            Next

            ' The file is closed only after the last target line has been written.
            F.close()

        End If

    End Sub

End Class

End Namespace
