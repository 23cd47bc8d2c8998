' Keeps an observing session's date, dark-sky window and target plan, and moves the plan to and
' from XML. Setting SessDate runs Init, which takes sunset, dark start, dark end and next sunrise
' from Sun, reinitializes Targets and gives every camera slot a fresh CamObj. Add and Remove keep
' Targets sorted by Precedence, with each target tied to a camera through CamIndex, and both rerun
' InitializeExposures and LoadPictures after each change. Import reads rows by column position in
' the order Export writes them, under en-US culture so decimal points match, then opens a Viewer
' per target.
Option Strict Off
Option Explicit On
Imports System.Math
Imports System.Globalization
Imports System.Threading
Imports System.Drawing.Printing

Namespace CCDNavigator
Partial Public Class Session
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only a changed date triggers Init, which rebuilds the twilight times and resets the plan and
    ''' cameras, so assigning the same date leaves the plan intact.
    ''' </summary>
    Property SessDate() As Date
        Set(ByVal Dt As Date)
            If Not Dt = L_Date Then
                L_Date = Dt
                Init()
            End If
        End Set
        Get
            Return L_Date
        End Get
    End Property
    Function JDate() As Double
        Return CDbl(JD(SessDate))
    End Function
    Property SessStart() As Double
        Set(ByVal Value As Double)
            ' Exposures are recomputed only when the start actually moves and targets exist; with
            ' an empty plan the value is just stored.
            If L_Start <> Value Then
                L_Start = Value
                If Targets.N_Obj > 0 Then InitializeExposures()
            End If
        End Set
        Get
            Return L_Start
        End Get
    End Property
    ''' <summary>
    ''' The end is taken from the camera of the last target in Precedence order; with no targets the
    ''' session has zero length, so SessDur returns 0.
    ''' </summary>
    Function SessEnd() As Double
        If Targets.N_Obj = 0 Then Return SessStart
        Return Cameras(Targets.DSOO(Targets.N_Obj - 1).CamIndex).ExposeUntil()
    End Function
    Function SessDur() As Double
        Return SessEnd() - SessStart()
    End Function
    Function DarkDur() As Double
        Return DarkEnd - DarkStart
    End Function
    Sub Init()
        ' Times are fractions of a day from the session date; the date is stepped forward so Sun
        ' yields the following morning's sunrise and dark end, and +1.0 puts those on the next
        ' day's scale. The date is stepped back before the evening values are read.
        L_Date = DateAdd(DateInterval.Day, 1, L_Date)
        Call Sun.Init()
        SunRise = Sun.SunRise + 1.0#
        DarkEnd = Sun.DarkEnd + 1.0#
        L_Date = DateAdd(DateInterval.Day, -1, L_Date)
        Call Sun.Init()
        SunSet = Sun.SunSet
        ' A dark start after midnight (before noon), as on a short summer night far north, is
        ' in the next day, as DSO's transit is.
        DarkStart = Sun.DarkStart + IIf(Sun.DarkStart < 0.5, 1.0#, 0.0#)
        ' This goes through the SessStart setter, so if targets are still present
        ' InitializeExposures runs here, before Targets.Init.
        SessStart = DarkStart
        Call Targets.Init()
        ' Every one of the NumCameras slots that Add hands out gets a camera.
        For I As Integer = 0 To NumCameras
            Dim X As New CamObj
            X.Init()
            Cameras(I) = X
            Cameras(I).Init()
        Next
        ' Camera slots are handed out from zero again by Add.
        NextCamera = 0
    End Sub
    Public Function Import(ByVal XMLName) As Object
        Dim dataSet As DataSet
        Dim Locality As String
        Locality = CultureInfo.CurrentCulture.ToString()
        ' Under en-US, CDbl parses the '.' decimals that Export writes whatever the user's locale
        ' is; both exit paths restore the saved culture.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
        dataSet = New DataSet()
        Try
            dataSet.ReadXml(XMLName, XmlReadMode.ReadSchema)
        Catch ex As Exception
            Thread.CurrentThread.CurrentCulture = New CultureInfo(Locality)
            ' A missing favourites file fails silently; failure to read any other file shows a
            ' popup centred on this form.
            If Not XMLName = Chooser.NameFAV & ".xml" Then _
             PopUp.Launch(XMLName & " not found", CType(Me.Location.X + Me.Size.Width / 2.0# - PopUp.Size.Width / 2.0#, Integer), _
              CType(Me.Location.Y + Me.Size.Height / 2.0# - PopUp.Size.Height / 2.0#, Integer))
            Return False
        End Try
        TargetRow = 0
        CurrentTarget = 0
        LoadPictures()
        CloseAll()
        ' Columns are read by position 0 to 15, which must match the column order Export writes.
        For Each dataRow As DataRow In dataSet.Tables(0).Rows
            Dim converted As New DSO()
            converted.NotValid = True
            Try
                converted.Id = CStr(dataRow(0))
                converted.CatName = CStr(dataRow(1))
                converted.CatNum = CLng(dataRow(2))
                converted.Aliases = CStr(dataRow(3))
                converted.Type = CStr(dataRow(4))
                converted.Descr = CStr(dataRow(5))
                converted.RA = CDbl(dataRow(6))
                converted.DC = CDbl(dataRow(7))
                ' X_RA and X_DC keep the catalogue coordinates so Remove can put them back.
                converted.X_RA = converted.RA
                converted.X_DC = converted.DC
                converted.PA = CDbl(dataRow(8))
                converted.Size = CDbl(dataRow(9))
                converted.Mag = CDbl(dataRow(10))
                converted.Cnstln = CStr(dataRow(11))
                converted.Credit = CStr(dataRow(12))
                converted.Photo = CStr(dataRow(13))
                converted.GuideStar = CStr(dataRow(14))
                converted.GuideMag = CDbl(dataRow(15))
            Catch ex As Exception
                Continue For
            End Try
            ' Add silently skips duplicate Ids, entries with no duration, and entries that lack a
            ' guide star when guiding is on. A row with an empty or unreadable field is skipped
            ' the same way above.
            Add(converted)
        Next dataRow
        dataSet.Dispose()
        Thread.CurrentThread.CurrentCulture = New CultureInfo(Locality)
        ' Each target gets a Viewer in the next cascade pane; NextPane wraps from LastPane to 0,
        ' so with more targets than panes the earlier slots are reassigned.
        For I As Integer = 0 To Targets.N_Obj - 1
            Dim X As New Viewer
            Main.Cascade(Main.NextPane) = X
            Main.Cascade(Main.NextPane).Launch(Targets.DSOO(I))
            Main.NextPane = IIf(Main.NextPane = Main.LastPane, 0, Main.NextPane + 1)
        Next I
        ' Raising and dropping TopMost from the last target to the first brings each window to the
        ' front in turn, leaving target 0 on top.
        For I As Integer = Targets.N_Obj - 1 To 0 Step -1
            Main.Cascade(I Mod Main.NCascade).TopMost = True
            Main.Cascade(I Mod Main.NCascade).TopMost = False
        Next

        TargetRow = 0
        CurrentTarget = 0
        LoadPictures()
        Import = True
    End Function
    ''' <summary>
    ''' Export appends ".xml" to the given name, whereas Import takes the full file name.
    ''' </summary>
    Public Sub Export(ByVal XMLName)
        Dim dataSet As DataSet = New DataSet()
        Dim td As DataTable = New DataTable
        Dim I As Object
        Dim set0 As DataTable = New DataTable()
        Dim dataRow As DataRow
        Dim Locality As String
        Locality = CultureInfo.CurrentCulture.ToString()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
        set0.Columns.Add(New DataColumn("ID"))
        set0.Columns.Add(New DataColumn("CATNME"))
        set0.Columns.Add(New DataColumn("CATNUM"))
        set0.Columns.Add(New DataColumn("NAMES"))
        set0.Columns.Add(New DataColumn("TYPE"))
        set0.Columns.Add(New DataColumn("DESCR"))
        set0.Columns.Add(New DataColumn("RA"))
        set0.Columns.Add(New DataColumn("DC"))
        set0.Columns.Add(New DataColumn("PA"))
        set0.Columns.Add(New DataColumn("SIZE"))
        set0.Columns.Add(New DataColumn("MAG"))
        set0.Columns.Add(New DataColumn("CONSTELLATION"))
        set0.Columns.Add(New DataColumn("CREDIT"))
        set0.Columns.Add(New DataColumn("JPEG"))
        set0.Columns.Add(New DataColumn("GUIDESTAR"))
        set0.Columns.Add(New DataColumn("GUIDEMAG"))
        ' Numbers are written as strings under en-US so that Import reads them back with CDbl.
        For I = 0 To Targets.N_Obj - 1
            dataRow = set0.NewRow()
            dataRow("ID") = Targets.DSOO(I).Id
            dataRow("CATNME") = Targets.DSOO(I).CatName
            dataRow("CATNUM") = Targets.DSOO(I).CatNum
            dataRow("NAMES") = Targets.DSOO(I).Aliases
            dataRow("TYPE") = Targets.DSOO(I).Type
            dataRow("DESCR") = Targets.DSOO(I).Descr
            dataRow("RA") = CStr(Targets.DSOO(I).RA)
            dataRow("DC") = CStr(Targets.DSOO(I).DC)
            dataRow("PA") = CStr(Targets.DSOO(I).PA)
            dataRow("SIZE") = CStr(Targets.DSOO(I).Size)
            dataRow("MAG") = CStr(Targets.DSOO(I).Mag)
            dataRow("CONSTELLATION") = Targets.DSOO(I).Cnstln
            dataRow("CREDIT") = Targets.DSOO(I).Credit
            dataRow("JPEG") = Targets.DSOO(I).Photo
            dataRow("GUIDESTAR") = Targets.DSOO(I).GuideStar
            dataRow("GUIDEMAG") = Targets.DSOO(I).GuideMag
            set0.Rows.Add(dataRow)
        Next
        dataSet.Tables.Add(set0)
        dataSet.WriteXml(XMLName & ".xml", XmlWriteMode.WriteSchema)
        dataSet.Dispose()
        set0.Dispose()
        Thread.CurrentThread.CurrentCulture = New CultureInfo(Locality)
    End Sub
    Public Function IsInPlan(ByVal DRO As DSO)
        For I As Integer = 0 To Targets.N_Obj - 1
            If Targets.DSOO(I).Id = DRO.Id Then Return True
        Next I
        Return False
    End Function
    ''' <summary>
    ''' Returns True only when the target was stored in the plan; every refusal returns False, and
    ''' only the camera and guide-star cases show a popup.
    ''' </summary>
    Public Function Add(ByVal DRO As DSO)
        Dim I As Integer
        Dim Hold As Double
        Hold = DRO.PA
        ' NextCamera only grows here; Remove does not give a slot back, so after NumCameras
        ' successful adds further targets are refused until Init resets it.
        If NextCamera = NumCameras Then
            PopUp.Launch("Cannot add " & DRO.Id & " - out of camera objects", CType( _
             Me.Location.X + Me.Size.Width / 2.0# - PopUp.Size.Width / 2.0#, Integer), _
              CType(Me.Location.Y + Me.Size.Height / 2.0# - PopUp.Size.Height / 2.0#, Integer))
            Return False
        End If
        For I = 0 To Targets.N_Obj - 1
            If Targets.DSOO(I).Id = DRO.Id Then Return False
        Next I
        ' A target with no positive duration falls through to the final Return False.
        If DRO.Duration > 0.0 Then
            Targets.DSOO(Targets.N_Obj) = DRO
            Targets.DSOO(Targets.N_Obj).PA = Hold
            ' When refused for a missing guide star, the DSO has been written to DSOO(N_Obj) but
            ' N_Obj is not raised, so it is not in the plan and the next Add overwrites that slot.
            If Targets.DSOO(Targets.N_Obj).GuideStar = "" _
             And Not Camera.GuidingMode = "Unguided" Then
                PopUp.Launch(Targets.DSOO(Targets.N_Obj).Id & " not set up for " + Camera.GuidingMode, CType( _
                 Me.Location.X + Me.Size.Width / 2.0# - PopUp.Size.Width / 2.0#, Integer), _
                  CType(Me.Location.Y + Me.Size.Height / 2.0# - PopUp.Size.Height / 2.0#, Integer))

                Return False
            Else
                Cameras(NextCamera).Init()
                ' CamIndex keeps the target tied to its camera after the sort below reorders DSOO.
                Targets.DSOO(Targets.N_Obj).CamIndex = NextCamera
                NextCamera = NextCamera + 1
                Targets.N_Obj += 1
                ' After sorting, selection returns to the first row and the exposure schedule and
                ' pictures are rebuilt for the new order.
                Targets.Sort("Precedence")
                CurrentTarget = 0
                TargetRow = 0
                InitializeExposures()
                LoadPictures()
                Return True
            End If
        End If
        Return False
    End Function
    Public Function Remove(ByVal DRO As DSO)
        For I As Integer = 0 To Targets.N_Obj - 1
            If Targets.DSOO(I).Id = DRO.Id Then
                ' The entry gets its catalogue coordinates and the camera's initial PA back before
                ' it is dropped from the array.
                Targets.DSOO(I).RA = Targets.DSOO(I).X_RA
                Targets.DSOO(I).DC = Targets.DSOO(I).X_DC
                Targets.DSOO(I).PA = Camera.InitPA
                For J As Integer = I To Targets.N_Obj - 2
                    Targets.DSOO(J) = Targets.DSOO(J + 1)
                Next
                For K As Integer = 0 To Targets.N_Obj - 1
                    If Targets.DSOO(I).Id = DRO.Id Then
                        For J As Integer = I To Targets.N_Obj - 2
                            Targets.DSOO(J) = Targets.DSOO(J + 1)
                        Next
                    End If
                Next
                Targets.N_Obj -= 1
                Targets.Sort("Precedence")
                TargetRow = 0
                CurrentTarget = 0
                InitializeExposures()
                LoadPictures()
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Returns a guide exposure for target Targt through filter Fltr, scaled from the filter's
    ''' reference exposures by guide-star magnitude.
    ''' </summary>
    Private Function GuideExposure(ByVal Targt As Integer, ByVal Fltr As Integer)
        Dim gstar As Double = Targets.DSOO(Targt).GuideMag
        Dim gs_faint, gs_bright As Double
        Dim GuideExp
        ' The magnitude is held within the camera's reference range; each 2.5 magnitudes fainter
        ' scales exposure up by a factor of 10.
        If gstar < Camera.RefMagBright Then gstar = Camera.RefMagBright
        If gstar > Camera.RefMagFaint Then gstar = Camera.RefMagFaint

        ' Determine what exposures would be appropriate for thgis star at these extremes
        gs_faint = Camera.Filter(Fltr).RefExpFaint * 10.0 ^ ((gstar - Camera.RefMagFaint) / 2.5)
        gs_bright = Camera.Filter(Fltr).RefExpBright * 10.0 ^ ((gstar - Camera.RefMagBright) / 2.5)

        ' But clamp the results to Max and Min Guide Exposure
        If gs_faint < Camera.Filter(Fltr).RefExpBright Then gs_faint = Camera.Filter(Fltr).RefExpBright
        If gs_bright > Camera.Filter(Fltr).RefExpFaint Then gs_bright = Camera.Filter(Fltr).RefExpFaint
        ' Example: RefMagBright 6, RefMagFaint 11, RefExpBright 1, RefExpFaint 10 and GuideMag 8.5
        ' give gs_faint 10 × 10^-1 = 1 and gs_bright 1 × 10^1 = 10; the default is 5.5, "Short"
        ' gives 1 and "Long" gives 10.
        GuideExp = (gs_bright + gs_faint) / 2.0
        If Camera.GuidingPref = "Short" Then GuideExp = gs_faint
        If Camera.GuidingPref = "Long" Then GuideExp = gs_bright
        Return GuideExp
    End Function
    Private Sub Session_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form opens at Main's position and opens a Viewer for every target already in the
        ' plan, the same way Import does.
        Me.DesktopBounds = New Rectangle(Main.Location.X, Main.Location.Y, Me.Size.Width, Me.Size.Height)
        For I As Integer = 0 To Targets.N_Obj - 1
            Dim X As New Viewer
            Main.Cascade(Main.NextPane) = X
            Main.Cascade(Main.NextPane).Launch(Targets.DSOO(I))
            Main.NextPane = IIf(Main.NextPane = Main.LastPane, 0, Main.NextPane + 1)
        Next I
        For I As Integer = Targets.N_Obj - 1 To 0 Step -1
            Main.Cascade(I Mod Main.NCascade).TopMost = True
            Main.Cascade(I Mod Main.NCascade).TopMost = False
        Next
        TargetRow = 0
        CurrentTarget = 0
        LoadPictures()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
        ' CloseAll runs before the dialog returns OK and closes.
        CloseAll()
        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
End Namespace
