' Part of the main form: it locates folders by drive letter, copies files, downloads HTTP
' resources to disk, unpacks zip archives, compares version strings and handles several menu and
' scroll events. FileDownload, GetFile and MyZipRead share the WaitScreen form, setting its text
' and progress bar, showing it, and closing it on every exit path they take. FileDownload and
' MyZipRead also pump the message loop with DoEvents so that a click on the wait screen's Abort
' button can set its Abort flag, which they then poll. MyZipRead checks every archive entry with
' EntryStaysInFolder before extracting it.
Imports System.Math
Imports System.Runtime.InteropServices
Imports System.Net
Imports System.IO
Imports Ionic.Zip
Imports System.Text.RegularExpressions
Imports System.Drawing.Imaging


Namespace CCDNavigator
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks A: through Z: for a root-level folder of this name. Every drive is tested and each
    ''' hit overwrites the result, so if the folder exists on both D: and G: the G: path is
    ''' returned. Returns an empty string when nothing matches, and also when the file system object
    ''' throws.
    ''' </summary>
    Public Function FindPath(ByVal FolderName) ' Assume that the folder name is unique and find the drive and complete path
        Dim fso
        fso = CreateObject("Scripting.FilesystemObject") ' handle for checking NTFS file system
        FindPath = ""
        Try
            If fso.Folderexists("A:\" & FolderName) Then
                FindPath = "A:\" & FolderName

            End If
            If fso.Folderexists("B:\" & FolderName) Then
                FindPath = "B:\" & FolderName

            End If
            If fso.Folderexists("C:\" & FolderName) Then
                FindPath = "C:\" & FolderName

            End If
            If fso.folderexists("D:\" & FolderName) Then
                FindPath = "D:\" & FolderName

            End If
            If fso.folderexists("E:\" & FolderName) Then
                FindPath = "E:\" & FolderName

            End If
            If fso.folderexists("F:\" & FolderName) Then
                FindPath = "F:\" & FolderName

            End If
            If fso.folderexists("G:\" & FolderName) Then
                FindPath = "G:\" & FolderName

            End If
            If fso.folderexists("H:\" & FolderName) Then
                FindPath = "H:\" & FolderName

            End If
            If fso.folderexists("I:\" & FolderName) Then
                FindPath = "I:\" & FolderName

            End If
            If fso.folderexists("J:\" & FolderName) Then
                FindPath = "J:\" & FolderName

            End If
            If fso.folderexists("K:\" & FolderName) Then
                FindPath = "K:\" & FolderName

            End If
            If fso.folderexists("L:\" & FolderName) Then
                FindPath = "L:\" & FolderName

            End If
            If fso.folderexists("M:\" & FolderName) Then
                FindPath = "M:\" & FolderName

            End If
            If fso.folderexists("N:\" & FolderName) Then
                FindPath = "N:\" & FolderName

            End If
            If fso.folderexists("O:\" & FolderName) Then
                FindPath = "O:\" & FolderName

            End If
            If fso.folderexists("P:\" & FolderName) Then
                FindPath = "P:\" & FolderName

            End If
            If fso.folderexists("Q:\" & FolderName) Then
                FindPath = "Q:\" & FolderName

            End If
            If fso.folderexists("R:\" & FolderName) Then
                FindPath = "R:\" & FolderName

            End If
            If fso.folderexists("S:\" & FolderName) Then
                FindPath = "S:\" & FolderName

            End If
            If fso.folderexists("T:\" & FolderName) Then
                FindPath = "T:\" & FolderName

            End If
            If fso.folderexists("U:\" & FolderName) Then
                FindPath = "U:\" & FolderName

            End If
            If fso.folderexists("V:\" & FolderName) Then
                FindPath = "V:\" & FolderName

            End If
            If fso.folderexists("W:\" & FolderName) Then
                FindPath = "W:\" & FolderName

            End If
            If fso.folderexists("X:\" & FolderName) Then
                FindPath = "X:\" & FolderName

            End If
            If fso.folderexists("Y:\" & FolderName) Then
                FindPath = "Y:\" & FolderName

            End If
            If fso.folderexists("Z:\" & FolderName) Then
                FindPath = "Z:\" & FolderName

            End If
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' src and dst are joined to FName with no separator, so both must already end in a path
    ''' separator. Any failure is silently ignored, including the exception File.Copy raises when
    ''' the target file already exists.
    ''' </summary>
    Public Sub FileCopy(ByVal src, ByVal dst, ByVal FName)
        Try
            System.IO.File.Copy(src + FName, dst + FName)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Returns False without a message if the request, the response or the file creation fails, or
    ''' if the server reports zero length. A ContentLength of -1 (unknown length) still downloads
    ''' but leaves the progress bar alone.
    ''' </summary>
    Public Function FileDownload(ByVal url As String, ByVal DestinationFile As String) As Boolean
        Dim stream As IO.Stream
        Dim StartTick As Long
        Dim FileLength As Long
        Dim BytesRead As Long
        Dim TotalBytesRead As Long
        Dim fs As System.IO.FileStream

        TotalBytesRead = 0
        BytesRead = 0
        ' Declared with upper bound 1024, so the array holds 1025 bytes; each read asks for at
        ' most 1024.
        Dim Buffer(1024) As Byte

        Try
            Dim request As HttpWebRequest = DirectCast(WebRequest.Create(url), HttpWebRequest)
            Dim response As HttpWebResponse = DirectCast(request.GetResponse(), HttpWebResponse)
            stream = response.GetResponseStream()
            fs = IO.File.Open(DestinationFile, IO.FileMode.Create, IO.FileAccess.Write)
            FileLength = response.ContentLength
        Catch ex As System.Exception
            FileDownload = False
            Exit Function
        End Try
        If FileLength = 0 Then
            stream.Close()
            fs.Close()
            Return False
        End If
        ' Files of 1 KB or less finish too quickly to need the wait screen.
        If FileLength > 1024 Then
            WaitScreen.Text = "Downloading..."
            WaitScreen.PercentDone.Value = 0
            WaitScreen.AbortButton.Visible = True

            WaitScreen.Show()
            WaitScreen.Refresh()
        End If
        ' StartTick is advanced by a fixed 500 rather than reset to the current time. After a long
        ' stall, several consecutive reads may therefore refresh until it catches up.
        StartTick = System.Environment.TickCount() + 500
        Try
            Do ' Write 1024 byte chunks until we're done or user aborts
                ' The final Read returns 0; writing 0 bytes is harmless, and that value ends the
                ' loop.
                BytesRead = stream.Read(Buffer, 0, 1024)
                fs.Write(Buffer, 0, BytesRead)
                TotalBytesRead += BytesRead
                If System.Environment.TickCount() > StartTick Then
                    ' Update every half second
                    If FileLength > 0 Then
                        ' For example, 512000 of 1024000 bytes gives 50.
                        WaitScreen.PercentDone.Value = CInt(100 * TotalBytesRead / FileLength)
                    End If
                    WaitScreen.Refresh()
                    Windows.Forms.Application.DoEvents()
                    Me.Refresh()
                    ' Abort is only noticed on these half-second refreshes, after DoEvents has let
                    ' the button click run. The partly written file stays on disk.
                    If WaitScreen.Abort = True Then
                        stream.Close()
                        fs.Close()
                        WaitScreen.Close()
                        Return False
                    End If
                    StartTick = StartTick + 500 ' Up again in half a sec
                End If
            Loop While BytesRead > 0
            stream.Close()
            fs.Close()
            WaitScreen.Close()
            If TotalBytesRead = 0 Then
                MsgBox("Download error", MsgBoxStyle.OkOnly, "Thumbnail Installer")
                Return False
            End If
            Me.Show()
            Return True
        Catch ex As System.Exception
            stream.Close()
            fs.Close()
            WaitScreen.Close()
            MsgBox("Download error", MsgBoxStyle.OkOnly, "Thumbnail Installer")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' ZipFile.Read sits outside the Try, so a missing or corrupt archive throws to the caller. The
    ''' Finally disposes the archive on every later exit. Entries are counted first so the bar can
    ''' show a percentage. Entries rejected by EntryStaysInFolder are skipped but still counted as
    ''' done.
    ''' </summary>
    Private Function MyZipRead(ByVal ZipFileName As Object, ByVal DstFldr As Object)
        Dim zip As ZipFile = ZipFile.Read(ZipFileName)
        Dim e As ZipEntry
        Dim n As Integer = 0
        Dim j As Integer
        Try
            ' Get file count for wait screen
            For Each e In zip
                n = n + 1
            Next e
            ' Unzip files to local host, show progress
            WaitScreen.Text = "Installing..."
            WaitScreen.PercentDone.Value = 0
            WaitScreen.Show()
            WaitScreen.AbortButton.Visible = True
            j = 0 ' File count for progress bar
            Dim StartTick As Long = System.Environment.TickCount() + 500 ' Don't update for a half sec
            For Each e In zip
                Try
                    If EntryStaysInFolder(CStr(DstFldr), e.FileName) Then
                        e.Extract(DstFldr, ExtractExistingFileAction.OverwriteSilently)
                    End If
                Catch ex As System.Exception
                    WaitScreen.Close()
                    ' A single failed entry stops the whole install and returns False. Files
                    ' already extracted stay in place.
                    Return False
                End Try
                j = j + 1

                If System.Environment.TickCount() > StartTick Then
                    ' Update every half second
                    If WaitScreen.Abort = True Then
                        WaitScreen.Close()
                        Return False
                    End If

                    ' For example, 10 of 40 entries gives 25. n is nonzero here because the loop
                    ' only runs when there are entries.
                    WaitScreen.PercentDone.Value = CInt(100 * j / n)
                    WaitScreen.Refresh()
                    Windows.Forms.Application.DoEvents()
                    Me.Refresh()

                    StartTick = StartTick + 500 ' Up again in half a sec
                End If

            Next
            WaitScreen.Close()
            Return True
        Finally
            If zip IsNot Nothing Then
                DirectCast(zip, IDisposable).Dispose()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Resolves both paths to full form, which collapses "..", and requires the target to lie under
    ''' the base folder. Example: with base C:\Dst, entry "../x.txt" resolves to C:\x.txt and is
    ''' rejected. An empty base means the current directory. A rooted entry name replaces Root in
    ''' Path.Combine, so it only passes if it is itself under the base.
    ''' </summary>
    Private Function EntryStaysInFolder(ByVal BaseFolder As String, ByVal EntryName As String) As Boolean
        Dim Root As String = Path.GetFullPath(If(String.IsNullOrEmpty(BaseFolder), ".", BaseFolder))
        ' Without the trailing separator, base C:\Data would wrongly accept C:\DataOld\file as a
        ' prefix match.
        If Not Root.EndsWith(Path.DirectorySeparatorChar.ToString()) Then
            Root &= Path.DirectorySeparatorChar
        End If
        ' Zip entry names use forward slashes; they are converted before combining.
        Dim Target As String = Path.GetFullPath(Path.Combine(Root, EntryName.Replace("/"c, Path.DirectorySeparatorChar)))
        Return Target.StartsWith(Root, StringComparison.OrdinalIgnoreCase)
    End Function
    ''' <summary>
    ''' Expects a one-digit major, then minor and build of up to three digits each. Returns True
    ''' only when the packed value is strictly greater than the running assembly's
    ''' Major.Minor.Build; the revision is ignored.
    ''' </summary>
    Private Function IsNewVersion(ByVal NewVers As String)
        ' be sure we have the right format number
        Dim Expr As New Regex("^\d.\d{1,3}.\d{1,3}$")
        If Expr.IsMatch(NewVers) = False Then
            Return False
        End If

        ' Mid is 1-based and IndexOf 0-based, so +2 starts just after the dot. Tracing "2.15.7":
        ' major "2", remainder "15.7", minor "15", remainder "7", build 7, packed as 2015007.
        Dim NewMajor As Integer = CInt(Mid(NewVers, 1, NewVers.IndexOf(".")))
        NewVers = Mid(NewVers, NewVers.IndexOf(".") + 2)
        Dim NewMinor As Integer = CInt(Mid(NewVers, 1, NewVers.IndexOf(".")))
        NewVers = Mid(NewVers, NewVers.IndexOf(".") + 2)
        Dim NewBuild As Integer = CInt(NewVers)
        Return 1000000 * NewMajor + 1000 * NewMinor + NewBuild > 1000000 * My.Application.Info.Version.Major + 1000 * My.Application.Info.Version.Minor + My.Application.Info.Version.Build
    End Function

    ''' <summary>
    ''' Unlike FileDownload, failures in the request or file creation propagate as exceptions. The
    ''' wait screen has no abort button, and errors during the read return False without a message.
    ''' </summary>
    Public Function GetFile(ByVal url As String, ByVal DestinationFile As String) As Boolean
        'Set up the request
        Dim request As HttpWebRequest = DirectCast(WebRequest.Create(url), HttpWebRequest)

        'Get the response
        Dim response As HttpWebResponse = DirectCast(request.GetResponse(), HttpWebResponse)

        'Set up for download
        Dim stream As IO.Stream = response.GetResponseStream()
        Dim fs As IO.FileStream = IO.File.Open(DestinationFile, IO.FileMode.Create, IO.FileAccess.Write)
        Dim DownloadTicks As Long = 0
        Dim BytesRead As Long = 0
        Dim Buffer(1024) As Byte
        Dim FileLength As Long = response.ContentLength
        Dim nItems = 0

        If FileLength > 1024 Then
            WaitScreen.Text = "Downloading..."
            WaitScreen.PercentDone.Value = 0
            WaitScreen.AbortButton.Visible = False

            WaitScreen.Show()
            WaitScreen.Refresh()
        End If
        ' Block-mode download with percent done indicator
        Dim StartTick As Long = System.Environment.TickCount() + 500 ' Don't update for a half sec
        Try
            Do
                BytesRead = stream.Read(Buffer, 0, 1024)
                fs.Write(Buffer, 0, BytesRead)
                DownloadTicks = DownloadTicks + BytesRead
                nItems = nItems + 1
                ' update progress bar
                If nItems > 10 Then
                    If FileLength > 0 Then
                        WaitScreen.PercentDone.Value = CInt(100 * DownloadTicks / FileLength)
                    End If
                    WaitScreen.Refresh()
                    nItems = 0
                End If

            Loop While BytesRead > 0

            WaitScreen.Close()
            stream.Close()
            fs.Close()
            If DownloadTicks = 0 Then
                Return False
            End If

            Return True
        Catch
            stream.Close()
            fs.Close()
            WaitScreen.Close()
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Closes everything open, hides the main form while the session dialog runs modally, then
    ''' shows the main form again.
    ''' </summary>
    Private Sub SessionMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles SessionMenuItem.Click
        CloseAll()
        Me.Hide()
        Session.ShowDialog()
        Me.Show()
    End Sub


    Private Sub ContentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContentToolStripMenuItem.Click
        Help.ShowHelp(Me, HelpFile)
    End Sub
    Private Sub PagePosn_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles PagePosn.Scroll
        ' The scroll position becomes the row that LoadPictures starts from.
        TargetRow = PagePosn.Value
        LoadPictures()
    End Sub
    ''' <summary>
    ''' Fetches a thumbnail for every loaded object into the catalog's RGB subfolder. Refresh
    ''' repaints the status text on each pass, since the loop blocks the message queue; 4 of 8 shows
    ''' "50%".
    ''' </summary>
    Private Sub GetThumbsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetThumbsToolStripMenuItem.Click
        Dim i, fso
        fso = CreateObject("Scripting.FileSystemObject")
        For i = 0 To Objects.N_Obj - 1
            PageStatus.Text = (Objects.DSOO(i).Id & " " & FormatNumber((100 * (i + 1)) / Objects.N_Obj, 0) & "%")
            Refresh()
            DSS.Get_Thumbnail(Objects.DSOO(i), Folder_Catalogs & "\RGB\")
        Next
        PageStatus.Text = "Thumbnails loaded"
    End Sub
    ''' <summary>
    ''' Runs DSS.MakeColor on every loaded object against the same RGB subfolder, showing "k of N"
    ''' progress as it goes.
    ''' </summary>
    Private Sub MakeColorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MakeColorToolStripMenuItem.Click
        Dim i, fso
        fso = CreateObject("Scripting.FileSystemObject")
        For i = 0 To Objects.N_Obj - 1
            PageStatus.Text = Objects.DSOO(i).Id & " " & (i + 1).ToString & " of " & Objects.N_Obj.ToString
            Refresh()
            DSS.MakeColor(Objects.DSOO(i), Folder_Catalogs & "\RGB\")
        Next
        PageStatus.Text = "Color done"
    End Sub
End Class
End Namespace
