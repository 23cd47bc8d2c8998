Imports CCDNavigator.AstronomyTools
Imports System.Globalization.CultureInfo
Imports System.Xml
Imports System
Imports CCDNavigator.HandHeld2
Imports System.Math
Imports Microsoft.Win32
Imports System.Data.OleDb
Imports System.IO
Imports System.IO.Compression
Imports Microsoft.Win32.Registry
Imports Ionic.Zip
Imports Microsoft.VisualBasic
Imports System.Drawing
Imports System.GC
Imports System.Security

Namespace CCDNavigator
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a multi-line tooltip for one picture box from the target at Row: its Id, Duration in
    ''' hours and minutes, From, Until and Transit as times, and a closing click hint.
    ''' </summary>
    Private Sub SetToolTip(ByVal Picture As Object, ByVal Row As Object) 'Update tooltip on hover
        Me.ToolTip1.SetToolTip(Picture, Objects.DSOO(Row).Id & vbNewLine & _
                               "   Available for " & (Objects.DSOO(Row).Duration).ToHrAndMin & vbNewLine & _
                               "   From " & (Objects.DSOO(Row).From).ToHM & vbNewLine & _
                               "   Until " & (Objects.DSOO(Row).Until).ToHM & vbNewLine & _
                               "   Transit " & (Objects.DSOO(Row).Transit).ToHM & _
                               vbNewLine & "Click for more details")
    End Sub

    ''' <summary>
    ''' Fills the 25 target slots starting at TargetRow, then the list and page status.
    ''' </summary>
    Public Sub LoadPictures()
        Dim i As Integer, Lbl As Label, Pic As PictureBox
        ' Slot i is bound by name to the controls Label(i+1) and PictureBox(i+1) and shows target
        ' TargetRow + i; Find(...)(0) throws if no control has that name.
        For i = 0 To NRows * NCols - 1
            Lbl = Me.Controls.Find("Label" & (i + 1).ToString, True)(0)
            Pic = Me.Controls.Find("PictureBox" & (i + 1).ToString, True)(0)
            ' Slots past the end of the list are hidden: with 30 targets and TargetRow = 25, slots
            ' 0 to 4 are filled and slots 5 to 24 are hidden.
            If TargetRow + i < Objects.N_Obj Then
                Lbl.Text = Objects.DSOO(TargetRow + i).Id : Lbl.Visible = True
                ' A photo that fails to load leaves the box empty instead of stopping the page.
                Try : Pic.Image = System.Drawing.Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(CryptName(Folder_Catalogs & Objects.DSOO(TargetRow + i).Photo))))
                Catch ex As Exception : Pic.Image = Nothing : End Try : Pic.Visible = True
                ' The tooltip uses the absolute row shown in this slot, not the slot number.
                SetToolTip(Pic, TargetRow + i)
            Else : Lbl.Visible = False : Pic.Visible = False : End If
        Next
        ' The wording follows N_Obj, e.g. "1 target meets" but "0 targets meet".
        ListStatus.Text = Objects.N_Obj.ToString & IIf(Objects.N_Obj = 1, " target meets", " targets meet") & " your criteria"
        ' The page number is TargetRow integer-divided by the slots per page, plus one; the total
        ' is the ceiling of N_Obj over the slots, at least one. With 25 slots, TargetRow = 50 and
        ' 60 targets this reads "Page 3 of 3"; an empty list reads "Page 1 of 1".
        PageStatus.Text = "Page " & (TargetRow \ (NRows * NCols) + 1).ToString & " of " & Math.Max(1, Math.Ceiling(Objects.N_Obj / (NRows * NCols))).ToString
    End Sub

    ''' <summary>
    ''' Each PictureBoxN click handler passes its zero-based slot N - 1 to ShowPix, which adds
    ''' TargetRow to find the target.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ShowPix(0)                          ' Show Picture in cascade
    End Sub

    Private Sub PictureBox2_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        ShowPix(1)                          ' Show Picture in cascade
    End Sub
    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        ShowPix(2)                          ' Show Picture in cascade
    End Sub

    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        ShowPix(3)                          ' Show Picture in cascade
    End Sub

    Private Sub PictureBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        ShowPix(4)                          ' Show Picture in cascade
    End Sub

    Private Sub PictureBox6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        ShowPix(5)                          ' Show Picture in cascade
    End Sub

    Private Sub PictureBox7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        ShowPix(6)                          ' Show Picture in cascade
    End Sub

    Private Sub PictureBox8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        ShowPix(7)                          ' Show Picture in cascade
    End Sub

    Private Sub PictureBox9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        ShowPix(8)                          ' Show Picture in cascade
    End Sub

    Private Sub PictureBox10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        ShowPix(9)                          ' Show Picture in cascade
    End Sub

    Private Sub PictureBox11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        ShowPix(10)                          ' Show Picture in cascade
    End Sub

    Private Sub PictureBox12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        ShowPix(11)                          ' Show Picture in cascade
    End Sub

    Private Sub PictureBox13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        ShowPix(12)                          ' Show Picture in cascade
    End Sub

    Private Sub PictureBox14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox14.Click
        ShowPix(13)                          ' Show Picture in cascade
    End Sub

    Private Sub PictureBox15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox15.Click
        ShowPix(14)                          ' Show Picture in cascade
    End Sub
    Private Sub PictureBox16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox16.Click
        ShowPix(15)                          ' Show Picture in cascade
    End Sub

    Private Sub PictureBox17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox17.Click
        ShowPix(16)                          ' Show Picture in cascade
    End Sub

    Private Sub PictureBox18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox18.Click
        ShowPix(17)                          ' Show Picture in cascade
    End Sub

    Private Sub PictureBox19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox19.Click
        ShowPix(18)                          ' Show Picture in cascade
    End Sub

    Private Sub PictureBox20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox20.Click
        ShowPix(19)                          ' Show Picture in cascade
    End Sub

    Private Sub PictureBox21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox21.Click
        ShowPix(20)                          ' Show Picture in cascade
    End Sub

    Private Sub PictureBox22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox22.Click
        ShowPix(21)                          ' Show Picture in cascade
    End Sub

    Private Sub PictureBox23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox23.Click
        ShowPix(22)                          ' Show Picture in cascade
    End Sub

    Private Sub PictureBox24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox24.Click
        ShowPix(23)                          ' Show Picture in cascade
    End Sub

    Private Sub PictureBox25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox25.Click
        ShowPix(24)                          ' Show Picture in cascade
    End Sub

    ''' <summary>
    ''' x is a slot index, and the target is Objects.DSOO(TargetRow + x). An open viewer already
    ''' showing that ID is brought forward; otherwise the viewer in slot NextPane is replaced and
    ''' NextPane advances round-robin.
    ''' </summary>
    Public Sub ShowPix(ByVal x As Object) 'Show Picture in cascade
        '
        ' First, we look for the currently open object in the cascade
        '
        For i As Integer = 0 To NCascade - 1 Step 1
            Try
                ' A plain Object in a slot has no DRO, so reading it throws and the Catch moves
                ' on; only real Viewers can match.
                If Cascade(i).DRO.ID = Objects.DSOO(TargetRow + x).Id AndAlso Not Cascade(i).IsDisposed Then
                    ' We have it, just show it
                    Cascade(i).Show()
                    ' Setting TopMost on and then off raises a window to the front without leaving
                    ' it pinned above others; the main form is then raised the same way.
                    Cascade(i).TopMost = True
                    Cascade(i).TopMost = False
                    Me.TopMost = True
                    Me.TopMost = False
                    Exit Sub
                End If
            Catch ex As Exception
            End Try

        Next
        '
        ' The selected object is not in the cascade
        '
        Try
            ' The slot's current occupant is closed first; on a plain Object or an already closed
            ' form the error is ignored.
            Cascade(NextPane).Close()               ' Close only windows that are not already closed
        Catch ex As Exception
        End Try
        Dim newform As New Viewer               ' Instantiate a new Viewer
        Cascade(NextPane) = newform             ' Add it to the cascade
        Cascade(NextPane).Launch(Objects.DSOO(TargetRow + x))
        ' NextPane cycles from 0 up to LastPane and wraps: with LastPane = 4 the slots are reused
        ' in the order 0, 1, 2, 3, 4, 0.
        NextPane = IIf(NextPane = LastPane, 0, NextPane + 1) ' Increment pointer
        Me.TopMost = True
        Me.TopMost = False

    End Sub

    ''' <summary>
    ''' Lists the favorites catalog targets whose transit falls inside the session's dark window
    ''' and, if there are any, shows them in the Favorites window.
    ''' </summary>
    Public Sub CheckFavs()
        Dim Favs As Integer
        '
        ' Check if favorites are available tonight
        '
        Dim Fav As New Catalog
        Fav.Import((Chooser.NameFAV) & ".xml") ' Import the list of selected deep-sky objects
        Fav.Sort("ID") 'Sort all objects in ID order
        Dim lst As String = ""
        Dim count As Integer
        Favs = 0
        For count = 0 To Fav.N_Obj - 1
            ' Both ends are inclusive, so a transit exactly at DarkStart or DarkEnd counts.
            If Fav.DSOO(count).Transit >= Session.DarkStart And Fav.DSOO(count).Transit <= Session.DarkEnd Then
                lst = lst & Fav.DSOO(count).Id & vbNewLine
                Favs = Favs + 1
            End If
        Next
        ' lst is empty exactly when Favs is zero, so the window stays closed on a night with no
        ' matches.
        If lst <> "" Then
            Favorites.Text = Favs.ToString & " Favorites available on " & Session.SessDate
            Favorites.Message.Text = lst
            Favorites.Show()
            Favorites.TopMost = True
            Favorites.TopMost = False
        End If
        Fav = Nothing
    End Sub
    Private Sub AnnualDarkCycleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnnualDarkCycleToolStripMenuItem.Click
        ' 12 is both the fallback value and the default shown in the InputBox.
        Dim cycle As Integer = 12
        Try
            ' The reply is text; converting it to Integer throws on Cancel, which returns an empty
            ' reply, or on non-numeric input, and the Catch then leaves without listing anything.
            ' The box sits one tenth of the form's width and one fifth of its height in from the
            ' form's corner.
            cycle = InputBox("Enter the number of Lunar Dark Cycles to" & vbNewLine & _
                         "list starting on the current session date", "Dark Cycle", 12, Me.Location.X + Me.Width / 10, Me.Location.Y + Me.Height / 5)
        Catch ex As Exception
            Exit Sub
        End Try
        Moon.AnnualDarkCycle(cycle)
    End Sub
    Private Sub AboutCCDNavigatorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutCCDNavigatorToolStripMenuItem.Click
        ' ShowDialog blocks this form until the splash is closed.
        Splash.ShowDialog()
    End Sub

    Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseAllToolStripMenuItem.Click
        CloseAll()
    End Sub

    Public Sub HideAll()
        Dim i As Object
        ' Every slot is hidden; a plain Object or a disposed viewer throws and the Catch skips it.
        For i = 0 To NCascade - 1
            Try
                Cascade(i).visible = False         ' Make them all invisible
            Catch ex As Exception
            End Try
        Next
        Me.TopMost = True
        Me.TopMost = False
    End Sub

    Public Sub ShowAll()
        Dim i As Object
        For i = 0 To NCascade - 1
            Try
                ' Disposed viewers are skipped, so a closed viewer is not shown again.
                If Not Cascade(i).IsDisposed Then Cascade(i).Visible = True ' Make the open ones visible
            Catch ex As Exception
            End Try
        Next
        Me.TopMost = True
        Me.TopMost = False
    End Sub
    '
    ' Some routines below will use late-binding. These apply to Viewers that are already opened in the cascade
    '
    Public Sub CloseAll()
        ' Closes every cascade slot, resets NextPane so the next viewer goes to slot 0, closes
        ' Favorites and redraws the current page.
        Dim i As Object
        For i = 0 To NCascade - 1
            Try
                Cascade(i).Close()                 ' Make them all disappear
            Catch ex As Exception
            End Try
        Next
        NextPane = 0                    ' Reset the pointer to the first cascade pane
        Favorites.Close()
        ' Redraws the current page; when called from SetupWindow this happens before the catalog
        ' is re-imported.
        LoadPictures()
    End Sub
    ''' <summary>
    ''' Downloads the thumbnail pack into the catalogs folder, extracts it there, deletes the zip,
    ''' then rebuilds the window so LoadPictures picks up the new photos.
    ''' </summary>
    Private Sub DownloadThumbnails()

        Dim MyFileSystem As Object = CreateObject("Scripting.FilesystemObject")
        Dim ZipFileIn As Object, ThumbFolder As Object
        ZipFileIn = Folder_Catalogs & "CCDN2_Plus_Pack.zip"
        ThumbFolder = Folder_Catalogs
        ' A failed download may leave a partial file, so the zip path is deleted before leaving,
        ' ignoring any error.
        If Not FileDownload("https://www.astro-planner.example/CCDN2_Plus_Pack.zip", ZipFileIn) Then
            Try
                MyFileSystem.DeleteFile(ZipFileIn)
            Catch ex As Exception
            End Try
            Exit Sub
        End If
        ' On a failed extraction the method leaves with the zip still on disk and the window not
        ' rebuilt.
        If MyZipRead(ZipFileIn, ThumbFolder) = False Then
            Exit Sub
        End If
        WaitScreen.Text = "Deleting files..."
        WaitScreen.AbortButton.Visible = False
        WaitScreen.PercentDone.Value = 0
        WaitScreen.Show()
        WaitScreen.Refresh()
        '
        ' We remove the ZIP file
        '
        Try
            ' An error deleting the zip is ignored, since the thumbnails have already been
            ' extracted.
            MyFileSystem.DeleteFile(ZipFileIn)
        Catch ex As Exception
        End Try
        WaitScreen.Close()
        SetupWindow() 'Show the thumbnails

    End Sub
    ''' <summary>
    ''' Copies thumbnails from installed media: FindPath locates each source folder by name, and the
    ''' AIC set and then the DSE set are copied file by file into DestinationFolder, which is
    ''' created if it is missing.
    ''' </summary>
    Private Sub FromCDROMToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim total As Object
        Dim MyFileSystem As Object = CreateObject("Scripting.FilesystemObject")
        Dim SourceFolder As Object = ""
        Dim DestinationFolder As Object
        Dim files() As String
        Dim i As Object
        DestinationFolder = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\BelveLix\CCDNavigator2\Catalogs\AIC Thumbnails\"

        SourceFolder = FindPath("AIC Thumbnails")

        ' An empty result from FindPath means the folder was not found, and the method stops with
        ' a pop-up.
        If SourceFolder = "" Then
            PopUp.Launch("Cannot locate AIC Thumbnails", (Me.Location.X) + (Me.Size.Width / 2) - (PopUp.Size.Width / 2), (Me.Location.Y) + (Me.Size.Height / 2) - (PopUp.Size.Height / 2))
            Exit Sub
        End If

        If Not MyFileSystem.FolderExists(DestinationFolder) Then
            Try
                Directory.CreateDirectory(DestinationFolder)
            Catch ex As Exception
                PopUp.Launch("Cannot create " + DestinationFolder, (Me.Location.X) + (Me.Size.Width / 2) - (PopUp.Size.Width / 2), (Me.Location.Y) + (Me.Size.Height / 2) - (PopUp.Size.Height / 2))
                Exit Sub
            End Try
        End If

        WaitScreen.Text = "Installing AIC Thumbnails..."
        WaitScreen.PercentDone.Value = 0
        WaitScreen.AbortButton.Visible = True
        WaitScreen.Show()
        '
        files = Directory.GetFiles(SourceFolder)
        ' total is the last index, so the loop covers every file from 0 to total.
        total = files.GetUpperBound(0)
        For i = 0 To total
            Dim FileName As Object
            Dim backslash As Object = files(i).LastIndexOf("\")
            ' The file name is the text after the last backslash, e.g. "D:\AIC Thumbnails\M31.jpg"
            ' gives "M31.jpg".
            FileName = files(i).Substring(backslash + 1, files(i).Length - (backslash + 1))
            FileCopy(SourceFolder, DestinationFolder, FileName)
            ' Progress updates and the abort check happen every Max(1, CInt(total / 25)) files;
            ' with total = 500 that is every 20 files, so an abort is noticed within that many
            ' copies.
            If (i Mod Max(1, CInt(total / 25))) = 0 Then
                WaitScreen.PercentDone.Value = 100 * i / total
                WaitScreen.Refresh()
                System.Windows.Forms.Application.DoEvents()
                Me.Refresh()
                ' Aborting closes the wait screen and leaves, keeping the files already copied and
                ' skipping the DSE pass.
                If WaitScreen.Abort Then
                    WaitScreen.Close()
                    Exit Sub
                End If
            End If
        Next
        WaitScreen.Close()

        ' The DSE pass repeats the AIC steps with the second folder located by FindPath.
        SourceFolder = FindPath("DSE Thumbnails")
        '
        ' Now Install all images
        '
        If SourceFolder = "" Then
            PopUp.Launch("Cannot locate DSE Thumbnails", (Me.Location.X) + (Me.Size.Width / 2) - (PopUp.Size.Width / 2), (Me.Location.Y) + (Me.Size.Height / 2) - (PopUp.Size.Height / 2))
            Exit Sub
        End If

        If Not MyFileSystem.FolderExists(DestinationFolder) Then
            Try
                Directory.CreateDirectory(DestinationFolder)
            Catch ex As Exception
                PopUp.Launch("Cannot create " + DestinationFolder, (Me.Location.X) + (Me.Size.Width / 2) - (PopUp.Size.Width / 2), (Me.Location.Y) + (Me.Size.Height / 2) - (PopUp.Size.Height / 2))
                Exit Sub
            End Try
        End If

        files = Directory.GetFiles(SourceFolder)
        total = files.GetUpperBound(0)
        WaitScreen.Text = "Installing DSE Thumbnails..."
        WaitScreen.PercentDone.Value = 0
        WaitScreen.AbortButton.Visible = True
        WaitScreen.Show()
        For i = 0 To total
            Dim FileName As Object
            Dim backslash As Object = files(i).LastIndexOf("\")
            FileName = files(i).Substring(backslash + 1, files(i).Length - (backslash + 1))
            FileCopy(SourceFolder, DestinationFolder, FileName)
            If (i Mod Max(1, CInt(total / 25))) = 0 Then
                WaitScreen.PercentDone.Value = 100 * i / total
                WaitScreen.Refresh()
                System.Windows.Forms.Application.DoEvents()
                Me.Refresh()
                If WaitScreen.Abort Then
                    WaitScreen.Close()
                    Exit Sub
                End If
            End If
        Next
        WaitScreen.Close()
        ' After both passes the user is told, and the window is rebuilt so LoadPictures shows the
        ' copied images.
        PopUp.Launch("Thumbnails are loaded", (Me.Location.X) + (Me.Size.Width / 2) - (PopUp.Size.Width / 2), (Me.Location.Y) + (Me.Size.Height / 2) - (PopUp.Size.Height / 2))
        SetupWindow() 'Show the thumbnails
    End Sub
End Class
End Namespace
