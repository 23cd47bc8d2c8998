' Saves and restores the user's profile as a one-row XML DataSet that carries its own schema, and
' drives the menu actions that load, save and edit it. Export writes the profile columns in a
' fixed order and Import reads them back by position, so the two must change together. Both force
' the thread culture to en-US while reading or writing, so numbers and booleans round-trip on any
' locale, and they put the user's culture back on every exit path. When a profile cannot be read
' or parsed, defaults are applied and written back as Default.xml. The site and camera dialogs
' stay locked while the session holds targets.
Namespace CCDNavigator
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    Public Function Import(ByVal XMLName) 'from XML file to local variables

        Dim Reader As System.Data.DataRow
        Dim Column0 As String
        Dim OurCulture As String = System.Globalization.CultureInfo.CurrentCulture.ToString

        ' The culture is thread-wide, so a value such as MinMag 12.5 is parsed with a period here
        ' no matter what the user's locale uses, matching the en-US text Export wrote.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")

        Dim DatSet As New DataSet

        Try
            DatSet.ReadXml(XMLName, XmlReadMode.ReadSchema)
        Catch ex As Exception
            ' The user's culture is restored before any message or return, since this path leaves
            ' the function early.
            System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(OurCulture)
            ' A missing Default profile is recreated without a message; only a named profile that
            ' cannot be read is reported.
            If XMLName.indexof("Default") < 0 Then
                PopUp.Launch("Could not read " & IO.Path.GetFileName(XMLName), Me.Location.X + Me.Size.Width / 2 - PopUp.Size.Width / 2, Me.Location.Y + Me.Size.Height / 2 - PopUp.Size.Height / 2)
            End If
            ProfileName = "Default"
            StartX = 0
            StartY = 0
            SaveFileFolder = Folder_Sessions
            CheckVersion = True
            Criteria.Init()
            Observatory.Init("Default")
            Camera.Init("Default")
            ' Writing the defaults to Default.xml means the next start finds a readable Default
            ' profile.
            Export(Folder_Profiles + ProfileName + ".xml")
            Return False
        End Try

        ' Snapshot of the four selection states, so a row that fails part way can be rolled back
        ' to what was shown before the call.
        Dim SavCnstln As Object = Constellation.CnstlnState
        Dim SavClass As Object = Chooser.ClassState
        Dim SavCatChoice As Object = Chooser.CatalogChoice
        Dim SavCatState As Object = Chooser.CatalogState
        ' Column indices follow the order Export adds its columns (0 ApVersion, 1 Registration, 2
        ' Name … 19 CheckVersion). With several rows the last one wins. With no rows nothing is
        ' assigned and True is returned.
        For Each Reader In DatSet.Tables(0).Rows
            Column0 = Reader(0)
            Try
                Column0 = Reader(1)
                ' Name is read before the criteria, so a later format error reports the file's own
                ' profile name.
                ProfileName = Reader(2)
                ' Each assignment converts the stored text under en-US. A value like "abc" for
                ' MinSize throws and goes to the Catch below, leaving earlier fields already
                ' assigned.
                Criteria.MinAvail = Reader(3)
                Criteria.MinSize = Reader(4)
                Criteria.MaxSize = Reader(5)
                Criteria.MinElev = Reader(6)
                Criteria.MinMag = Reader(7)
                Criteria.UseAllCriteria = Reader(8)
                Criteria.UseDarkTransit = Reader(9)
                Constellation.CnstlnState = Reader(10)
                Chooser.ClassState = Reader(11)
                Chooser.CatalogChoice = Reader(12)
                Chooser.CatalogState = Reader(13)
                Observatory.ObsName = Reader(14)
                Camera.CamName = Reader(15)
                StartX = Reader(16)
                StartY = Reader(17)
                SaveFileFolder = Reader(18)
                CheckVersion = Reader(19)
            Catch ex As Exception
                System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(OurCulture)
                ' ProfileName holds the file's name if column 2 was read, otherwise the name of
                ' the previous profile.
                PopUp.Launch("Format error in " + ProfileName + " profile", Me.Location.X + Me.Size.Width / 2 - PopUp.Size.Width / 2, Me.Location.Y + Me.Size.Height / 2 - PopUp.Size.Height / 2)
                ' Only these four states come from the snapshot. Criteria, site and camera are
                ' reset through their Init calls and the rest to literal defaults.
                Constellation.CnstlnState = SavCnstln
                Chooser.ClassState = SavClass
                Chooser.CatalogChoice = SavCatChoice
                Chooser.CatalogState = SavCatState
                ProfileName = "Default"
                StartX = 0
                StartY = 0
                SaveFileFolder = Folder_Sessions
                CheckVersion = True
                Criteria.Init()
                Observatory.Init("Default")
                Camera.Init("Default")
                Export(Folder_Profiles + ProfileName + ".xml")
                Return False
            End Try
        Next
        DatSet.Dispose()
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(OurCulture)
        Return True
    End Function
    ''' <summary>
    ''' Builds one row of string values and writes it with its schema to XMLName. It returns False,
    ''' after a message, if the file cannot be written.
    ''' </summary>
    Public Function Export(ByVal XMLName) 'from local variables to XML file
        Dim Dset As New System.Data.DataSet
        Dim DTable As New System.Data.DataTable
        Dim DRow As System.Data.DataRow
        Dim OurCulture As String = System.Globalization.CultureInfo.CurrentCulture.ToString

        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")

        ' The columns have no DataType set, so they default to String and every value is stored as
        ' text. Their order defines the indices Import reads.
        DTable.Columns.Add(New System.Data.DataColumn("ApVersion"))
        DTable.Columns.Add(New System.Data.DataColumn("Registration"))
        DTable.Columns.Add(New System.Data.DataColumn("Name"))
        DTable.Columns.Add(New System.Data.DataColumn("MinAvail"))
        DTable.Columns.Add(New System.Data.DataColumn("MinSize"))
        DTable.Columns.Add(New System.Data.DataColumn("MaxSize"))
        DTable.Columns.Add(New System.Data.DataColumn("MinElev"))
        DTable.Columns.Add(New System.Data.DataColumn("MinMag"))
        DTable.Columns.Add(New System.Data.DataColumn("UseAllCriteria"))
        DTable.Columns.Add(New System.Data.DataColumn("UseDarkTransit"))
        DTable.Columns.Add(New System.Data.DataColumn("Constellations"))
        DTable.Columns.Add(New System.Data.DataColumn("Classifications"))
        DTable.Columns.Add(New System.Data.DataColumn("Catalog"))
        DTable.Columns.Add(New System.Data.DataColumn("CatalogState"))
        DTable.Columns.Add(New System.Data.DataColumn("Observatory"))
        DTable.Columns.Add(New System.Data.DataColumn("Camera"))
        DTable.Columns.Add(New System.Data.DataColumn("StartX"))
        DTable.Columns.Add(New System.Data.DataColumn("StartY"))
        DTable.Columns.Add(New System.Data.DataColumn("SaveFileFolder"))
        DTable.Columns.Add(New System.Data.DataColumn("CheckVersion"))

        DRow = DTable.NewRow
        ' ApVersion and Registration are written for the file's record; Import does not apply them
        ' to any setting.
        DRow("ApVersion") = ApVersion
        DRow("Registration") = Registration
        DRow("Name") = ProfileName
        ' ToString runs under the en-US culture set above, so 0.5 is written as "0.5" rather than
        ' "0,5".
        DRow("MinAvail") = Criteria.MinAvail.ToString
        DRow("MinSize") = Criteria.MinSize.ToString
        DRow("MaxSize") = Criteria.MaxSize.ToString
        DRow("MinElev") = Criteria.MinElev.ToString
        DRow("MinMag") = Criteria.MinMag.ToString
        DRow("UseAllCriteria") = Criteria.UseAllCriteria.ToString
        DRow("UseDarkTransit") = Criteria.UseDarkTransit.ToString
        DRow("Constellations") = Constellation.CnstlnState
        DRow("Classifications") = Chooser.ClassState
        DRow("Catalog") = Chooser.CatalogChoice
        DRow("CatalogState") = Chooser.CatalogState
        DRow("Observatory") = Observatory.ObsName
        DRow("Camera") = Camera.CamName
        DRow("StartX") = StartX.ToString
        DRow("StartY") = StartY.ToString
        DRow("SaveFileFolder") = SaveFileFolder
        DRow("CheckVersion") = CheckVersion.ToString
        DTable.Rows.Add(DRow)
        Dset.Tables.Add(DTable)
        Try
            ' WriteSchema embeds the column definitions, which Import's ReadSchema mode expects.
            Dset.WriteXml(XMLName, XmlWriteMode.WriteSchema)
        Catch ex As Exception
            System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(OurCulture)
            PopUp.Launch("Could not create " & XMLName, Me.Location.X + Me.Size.Width / 2 - PopUp.Size.Width / 2, Me.Location.Y + Me.Size.Height / 2 - PopUp.Size.Height / 2)
            Return False
        End Try
        Dset.Dispose()
        DTable.Dispose()
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(OurCulture)
        Return True
    End Function

    Private Sub LoadProfile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LoadProfile.Click
        OpenFileDialog1.InitialDirectory = Folder_Profiles
        OpenFileDialog1.Filter = "XML files|*.xml"
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' On False, Import has already applied and saved the defaults, and the window is not
            ' rebuilt here.
            If Import(OpenFileDialog1.FileName) = True Then
                ' The site and camera files are found by the names the profile stored, e.g.
                ' ObsName "Home" gives Folder_Sites & "Home.xml".
                Observatory.Import(Folder_Sites & Observatory.ObsName & ".xml")
                Camera.Import(Folder_Cameras & Camera.CamName & ".xml")
                ' The session date is reset to today before Session.Init runs.
                Session.SessDate = Today()
                Session.Init()
                SetupWindow()
                CheckFavs()
            End If
        End If
    End Sub

    Private Sub SaveProfileToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveProfileToolStripMenuItem.Click
        ' An empty name falls back to Default, so saving always targets a named file.
        ProfileName = IIf(ProfileName = "", "Default", ProfileName)
        If Export(Folder_Profiles & ProfileName & ".xml") Then
            PopUp.Launch(ProfileName + " has been saved", Me.Location.X + Me.Size.Width / 2 - PopUp.Size.Width / 2, Me.Location.Y + Me.Size.Height / 2 - PopUp.Size.Height / 2)
        End If
        ' LoadPictures runs whether or not the save succeeded.
        LoadPictures()
    End Sub

    Private Sub SaveProfileAs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveProfileAs.Click
        SaveFileDialog1.InitialDirectory = Folder_Profiles
        SaveFileDialog1.Filter = "XML files|*.xml"
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim FilName As String = IO.Path.GetFileName(SaveFileDialog1.FileName)
            ' IndexOf is zero-based and Mid is one-based, so +2 starts just past the backslash:
            ' "a\b.xml" has IndexOf 1, and Mid from 3 gives "b.xml".
            Do While FilName.IndexOf("\") > 0
                FilName = Mid(FilName, FilName.IndexOf("\") + 2)
            Loop
            ' Removes the last four characters when ".xml" appears anywhere: "Deep.xml" becomes
            ' "Deep". The match is case-sensitive, so ".XML" stays.
            If InStr(FilName, ".xml") > 0 Then FilName = Mid(FilName, 1, Len(FilName) - 4)

            ProfileName = IIf(FilName = "", "Default", FilName)
            If Export(Folder_Profiles & ProfileName & ".xml") Then
                LoadPictures()
                PopUp.Launch(ProfileName + " has been saved", Me.Location.X + Me.Size.Width / 2 - PopUp.Size.Width / 2, Me.Location.Y + Me.Size.Height / 2 - PopUp.Size.Height / 2)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stores the window position and the auto-update check state in the current profile, so the
    ''' next Import of it restores them.
    ''' </summary>
    Private Sub OnApplicationExit(ByVal sender As Object, ByVal e As System.EventArgs)
        StartX = Me.Location.X
        StartY = Me.Location.Y
        CheckVersion = AutoUpdatesToolStripMenuItem.Checked
        Export(Folder_Profiles & ProfileName & ".xml")
        Me.Close()
    End Sub

    Private Sub CriteriaMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CriteriaMenuItem.Click
        ' The date is captured before the dialog, so CheckFavs runs only when the dialog changed
        ' the session date.
        Dim orgDate As Object = Session.SessDate
        CloseAll()
        If Criteria.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If Not Session.SessDate = orgDate Then CheckFavs()
            SetupWindow()
        End If
        ' Both are closed whether the dialog was accepted or cancelled.
        Constellation.Close()
        Chooser.Close()
    End Sub

    Private Sub ObservatoryMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ObservatoryMenuItem.Click
        ' A session with targets pins the site, since changing it would reinitialise the session.
        If Session.Targets.N_Obj > 0 Then
            PopUp.Launch("Site is locked - Session contains targets", Me.Location.X + Me.Size.Width / 2 - PopUp.Size.Width / 2, Me.Location.Y + Me.Size.Height / 2 - PopUp.Size.Height / 2)
            Exit Sub
        End If
        CloseAll()

        ' The saved name lets a cancel reload the previous site file, discarding whatever the
        ' dialog changed in memory.
        Dim SiteSav As String = Observatory.ObsName
        ' A disabled Cancel button counts as acceptance, so the session is rebuilt even when the
        ' dialog did not return OK. Or evaluates both sides.
        If Observatory.ShowDialog() = Windows.Forms.DialogResult.OK Or Not Observatory.Cancel_Button.Enabled Then
            Session.Init()
            SetupWindow()
        Else
            Observatory.Import(Folder_Sites & SiteSav & ".xml")
        End If
    End Sub

    Private Sub CameraMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CameraMenuItem.Click

        If Session.Targets.N_Obj > 0 Then
            PopUp.Launch("Camera is locked - Session contains targets", Me.Location.X + Me.Size.Width / 2 - PopUp.Size.Width / 2, Me.Location.Y + Me.Size.Height / 2 - PopUp.Size.Height / 2)
            Exit Sub
        End If
        CloseAll()
        ' As with the site, the saved name restores the previous camera from its file when the
        ' dialog is not accepted.
        Dim CamSav As String = Camera.CamName

        If Camera.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Session.Init()
            SetupWindow()
        Else
            Camera.Import(Folder_Cameras & CamSav & ".xml")
        End If
    End Sub

End Class
End Namespace
