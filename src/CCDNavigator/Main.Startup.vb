Option Strict Off
Imports System.Text.RegularExpressions
Imports System.IO
Imports System.Math
Imports System.Threading
Imports Ionic.Zip
Imports SyD.Shareware
Imports System.Security.Cryptography

Namespace CCDNavigator
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the registered user's name from the registration check, or the evaluation text when
    ''' unregistered; it is matched against an e-mail pattern and the CheckAuthorized list, then
    ''' joined into Registration.
    ''' </summary>
    Public RegisteredTo As Object
    ''' <summary>
    ''' Prefix text placed before RegisteredTo in Registration, chosen by whether the registration
    ''' check reports the copy as registered.
    ''' </summary>
    Public RegisteredStatus As Object

    ''' <summary>
    ''' Startup runs in a fixed order, and later steps read values set by earlier ones: photo
    ''' renaming, then licence and trial checks, either of which may end the process. Then come
    ''' viewer slot setup, profile and catalog loading, session setup, SetupWindow and window
    ''' placement, and finally the optional update and thumbnail offers.
    ''' </summary>
    Private Sub Main_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
#Region "Display"
        GetThumbsToolStripMenuItem.Visible = False
        MakeColorToolStripMenuItem.Visible = False
#End Region

#Region "Registration"
        Dim OC As String
        'Update Picture file names 
        'If Update files present at startup update stored file names by encoding

        If My.Computer.FileSystem.FileExists(Photos_AIC & "3C273.jpg") Then
            WaitScreen.Text = "Working..."
            WaitScreen.PercentDone.Value = 0
            WaitScreen.AbortButton.Visible = False
            WaitScreen.Show()

            Dim Filess As Object
            Dim NFiles As Object
            Dim Ifile As Integer
            Dim FileName As String
            Const OCC As String = "YesNowIsTheTimeToTryCCDNavigator"

            Filess = Directory.GetFiles(Photos_AIC)
            ' GetUpperBound returns the last index, so NFiles is the file count minus one and the
            ' loop below runs 0 To NFiles inclusive to reach every file.
            NFiles = Filess.GetUpperBound(0)

            MsgBox("Updating " & NFiles.ToString & " files at " & Photos_AIC)

            For Ifile = 0 To NFiles
                FileName = Path.GetFileName(Filess(Ifile))

                ' Only names with text before ".jpg" are renamed; the base name is everything
                ' before the first ".jpg", e.g. "M31.jpg" gives "M31".
                If FileName.IndexOf(".jpg") > 0 Then
                    FileName = FileName.Substring(0, FileName.IndexOf(".jpg"))
                    Try
                        ' Each photo becomes Encrypt(base name, OCC, True) plus ".jpg", the form
                        ' the thumbnail test at the end of Main_Load looks for; a failed rename is
                        ' reported and the loop continues with the next file.
                        My.Computer.FileSystem.RenameFile(Photos_AIC & FileName & ".jpg", Encrypt(FileName, OCC, True) & ".jpg")
                    Catch ex As Exception
                        MsgBox(ex.ToString)
                    End Try
                End If
                ' The bar is refreshed every Max(1, CInt(NFiles / 25)) files, about 25 times in
                ' all: NFiles = 999 gives a step of 40, while NFiles = 10 gives CInt(0.4) = 0,
                ' raised to 1 so Mod never divides by zero.
                If Ifile Mod Math.Max(1, CInt(NFiles / 25)) = 0 Then
                    WaitScreen.PercentDone.Value = CInt(100 * Ifile / NFiles)
                    WaitScreen.Refresh()
                    ' DoEvents lets the wait screen and this form repaint during the long
                    ' synchronous rename loop.
                    Application.DoEvents()
                    Me.Refresh()
                End If
            Next

            WaitScreen.Close()

        End If

        OC = "YesNowIsTheTimeToTryCCDNavigator"

        ' If the marker still has its plain name after the pass, its own rename did not happen, so
        ' the user is told.
        If My.Computer.FileSystem.FileExists(Photos_AIC & "3C273.jpg") Then
            MsgBox("Update failed")
        End If

        'DSE
        If My.Computer.FileSystem.FileExists(Photos_DSE & "3C273.jpg") Then
            WaitScreen.Text = "Working..."
            WaitScreen.PercentDone.Value = 0
            WaitScreen.AbortButton.Visible = False
            WaitScreen.Show()

            Dim FilessD As Object
            Dim NFilesD As Object
            Dim IfileD As Integer
            Dim FileNameD As String
            FilessD = Directory.GetFiles(Photos_DSE)
            NFilesD = FilessD.GetUpperBound(0)

            MsgBox("Updating " & NFilesD.ToString & " files at " & Photos_DSE)

            For IfileD = 0 To NFilesD
                FileNameD = Path.GetFileName(FilessD(IfileD))

                If FileNameD.IndexOf(".jpg") > 0 Then
                    FileNameD = FileNameD.Substring(0, FileNameD.IndexOf(".jpg"))
                    Try
                        My.Computer.FileSystem.RenameFile(Photos_DSE & FileNameD & ".jpg", Encrypt(FileNameD, OC, True) & ".jpg")
                    Catch ex As Exception
                        MsgBox(ex.ToString)
                    End Try
                End If
                ' Same scheme as the AIC pass but with a divisor of 250, so progress updates about
                ' ten times as often: NFilesD = 999 gives a step of 4.
                If IfileD Mod Math.Max(1, CInt(NFilesD / 250)) = 0 Then
                    WaitScreen.PercentDone.Value = CInt(100 * IfileD / NFilesD)
                    WaitScreen.Refresh()
                    Application.DoEvents()
                    Me.Refresh()
                End If
            Next

            WaitScreen.Close()
        End If

        ' Kept encrypted here and decrypted with OC only when the registration object is built.
        Dim RegKey1 As String = "<ENCRYPTED_REGISTRATION_KEY_1>"
        If My.Computer.FileSystem.FileExists(Photos_DSE & "3C273.jpg") Then
            MsgBox("Update failed")
        End If

        ' This causes all sorts of problems on some systems because there are four different decimal symbols in the world international, english, finnish, other
        Dim SaveC As String = System.Globalization.CultureInfo.CurrentCulture.ToString()
        ' The culture is forced to en-US for the registration check and restored from SaveC once R
        ' has been read, so a point is the decimal separator throughout those checks.
        Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")

        Dim F, R As Object
        F = CreateObject("Scripting.FileSystemObject")

        Dim RegKey2 As String = "<ENCRYPTED_REGISTRATION_KEY_2>"
        ' Both key values are decrypted with OC as they are passed in; the other two arguments are
        ' plain text.
        R = New SyD.Shareware.Registration(Utils.Decrypt(RegKey1, OC, True), "ShareIt", Utils.Decrypt(RegKey2, OC, True), "CCDNavigator")
        With R
            .EvaluationType = EvaluationMode.Days
            .EvalDays = 60
            .AllowUseBeyondEvaluation = False 'So that it will warn properly
        End With
        ' A failing check only shows a message; the IsRegistered and IsExpired reads that follow
        ' still run.
        Try
            R.check()
        Catch ex As Exception
            MsgBox("Registration Error")
        End Try

        If R.IsRegistered Then
            RegisteredStatus = "Licensed to: "
            RegisteredTo = R.RegisteredUser()
        Else
            RegisteredStatus = "Unlicensed "
            RegisteredTo = "* For Evaluation Only *"
        End If

        ' An expired evaluation sends a notice and then ends the process with End, so nothing
        ' below runs.
        If R.IsExpired Then
            Notify("EXPIRED")
            End
        End If

        'Set the culture back in case we messed with it due to dec seperators.
        Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(SaveC)

        ' The array has 51 slots but only the first 17 are filled; N limits the loop to those, so
        ' adding an entry means raising N too.
        Dim CheckAuthorized(50) As String
        Dim N As Object
        Dim Ia As Integer
        CheckAuthorized(0) = "CAMfJEcBbLETQ3NcjfUUXG9if9JMPsWvjSTGgrtcHt0="
        CheckAuthorized(1) = "AF5k5IVlh/iKDoF3vNsulCZbApUcrgMsy6wRCJ7ezLg="
        CheckAuthorized(2) = "KXj2OYNa9hMS1mIZ5Nc0S1tvNnb1YaiVQxFkTIH7ylw="
        CheckAuthorized(3) = "foN04jVTDbH6Ma1Kmly5jA=="
        CheckAuthorized(4) = "LAJguW2+84LiRKi+O0aEJw=="
        CheckAuthorized(5) = "okmqscV7DDKM1c1iXT6c4w=="
        CheckAuthorized(6) = "NylV/E3T8fIN8rCMu//0Aw=="
        CheckAuthorized(7) = "K7B0WGeZfqyJuFtbK2zxfQ=="
        CheckAuthorized(8) = "RwlrZrTTTPQJfJCt1uRbKQ=="
        CheckAuthorized(9) = "sTEcEpwLmI7o0+jxryQ28A=="
        CheckAuthorized(10) = "wbQ8zUWV9ZHdzXr6lNn6cQ=="
        CheckAuthorized(11) = "ZivAPOYWlCeCcfF5LbTtfQ=="
        CheckAuthorized(12) = "jFPQHKgumgV1rXRydDVcp5+IeiZdWoZA5DnEqX54704="
        CheckAuthorized(13) = "cy404YEWE1i3fNxQdLl4Qg=="
        CheckAuthorized(14) = "GWNsMTGKHcArUchoyuZPdCLsjFuNXx24cZWYz+mGjaw="
        CheckAuthorized(15) = "7wEqFgijI5RRf+b/AFl5jRDFv3/deurjwAaXdIdP1SE="
        CheckAuthorized(16) = "+uFlQZ+SnHGkdwepRbAb9w=="

        N = 17
        IsHacker = False
        If R.IsRegistered Then
            ' For a registered copy, a lower-cased name not shaped like an e-mail address sets
            ' IsHacker; a name containing a space, for instance, never matches the pattern.
            Dim ip As New Regex("^[a-z0-9._%-]+@[a-z0-9.-]+\.[a-z]{2,4}$")
            IsHacker = Not ip.IsMatch(RegisteredTo.ToLower)
        End If

        For Ia = 0 To N - 1
            ' Each entry is compared with RegisteredTo encrypted under OC with False; any match
            ' sets IsHacker, whether or not the copy is registered.
            If Utils.Encrypt(RegisteredTo, OC, False) = CheckAuthorized(Ia) Then
                IsHacker = True
            End If
        Next

        ' When IsHacker is set, a start date kept encrypted in a per-user registry value allows 60
        ' days from the first such run, apart from the library's own evaluation.
        If IsHacker Then
            Dim KeyName As String = "HKEY_CURRENT_USER\Software\BelveLix\CCDNavigator2\{9CACD966-1B68-4d29-8B9B-ECD7C42364E5}"
            Dim ValueName As String = "{F2D1830D-35DB-47a3-9BD9-9383EEF005E9}"
            Dim DateK As Object
            DateK = My.Computer.Registry.GetValue(KeyName, ValueName, Nothing)

            If DateK Is Nothing Then
                ' On the first such run today's short date is stored encrypted and read back, so
                ' DateK holds the stored encrypted text on both paths before decryption.
                My.Computer.Registry.SetValue(KeyName, ValueName, Encrypt(FormatDateTime(Now(), DateFormat.ShortDate), OC, False))
                DateK = My.Computer.Registry.GetValue(KeyName, ValueName, Nothing)
            End If
            DateK = Decrypt(DateK, OC, False)

            ' The stored date is parsed with CDate in the restored culture; more than 60 whole
            ' days since it, e.g. 61, ends the process.
            If DateDiff(DateInterval.Day, CDate(DateK), Now) > 60 Then
                Notify("EXPIRED")
                MsgBox("Sorry, your trial period has ended" & vbCrLf & vbCrLf & "Thanks for trying CCDNavigator!" & vbCrLf & vbCrLf & "Visit us at www.BelveLix.example", vbOKOnly, "CCDNavigator")
                End
            End If
        End If


        ' Combined text, e.g. "Unlicensed * For Evaluation Only *" for an unregistered copy.
        Registration = RegisteredStatus & RegisteredTo
#End Region

        Splash.Show()
        Splash.Refresh()

        AddHandler Application.ApplicationExit, AddressOf OnApplicationExit
        Dim ii As Integer
        Dim rl As Object

        ' Each cascade slot starts as a plain Object; late-bound Viewer calls on it in ShowPix,
        ' HideAll and CloseAll throw and are swallowed by their Try blocks until a Viewer takes
        ' the slot.
        For ii = 0 To NCascade - 1
            rl = New Object
            Cascade(ii) = rl
        Next
#Region "LoadProfile"
        'Load information for default profile (last one used)

        Dim ProfileStuff As Object
        Dim SubFold_Profiles As Object


        ProfileStuff = CreateObject("Scripting.FileSystemObject")
        SubFold_Profiles = ProfileStuff.GetFolder(Folder_Profiles)

        Dim F1 As Object
        Dim F2 As Object
        Dim HLatest As Date

        F2 = SubFold_Profiles.Files
        ProfileName = ""

        ' The newest .xml file by last-modified time becomes the profile; the first match seeds
        ' HLatest, so no starting date is needed.
        For Each F1 In F2
            If F1.Name.IndexOf(".xml") > 0 Then
                If ProfileName = "" Then
                    ProfileName = F1.Name
                    HLatest = F1.DateLastModified
                ElseIf CDate(F1.DateLastModified) > HLatest Then
                    ProfileName = F1.Name
                    HLatest = F1.DateLastModified
                End If
            End If
        Next
        ' With no profile files present, Default.xml is imported.
        If ProfileName = "" Then
            ProfileName = "Default.xml"
        End If

        ' Drops the last four characters, the extension: "Night.xml" becomes "Night", which is
        ' reused when exporting below.
        ProfileName = Mid(ProfileName, 1, ProfileName.Length - 4)
        Import(Folder_Profiles & ProfileName & ".xml")
        ' The camera and site files are chosen by CamName and ObsName as they stand after the
        ' profile import.
        Camera.Import(Folder_Cameras & Camera.CamName & ".xml")
        Observatory.Import(Folder_Sites & Observatory.ObsName & ".xml")

        Call LoadStarsXML(Folder_Catalogs & "Stars.xml")
        Call LoadConstellationsXML(Folder_Catalogs & "Constellations.xml")

        ' Session is set up before SetupWindow, because CheckFavs compares transits with
        ' Session.DarkStart and DarkEnd.
        Session.Init()
        Session.DarkCycleInfo = Moon.DarkCycle()

        Wait((2))

        SetupWindow()

        ' An empty save folder is given the sessions folder and the profile is written back, so
        ' the value persists for later starts.
        If SaveFileFolder = "" Then
            SaveFileFolder = Folder_Sessions
            Export(Folder_Profiles & ProfileName & ".xml")
        End If

        Splash.Close()

        If StartX < 0 Then StartX = 0
        ' The saved position is clamped to a 1920 by 1200 area: a 1000-pixel-wide form at StartX =
        ' 1500 is moved to 920.
        If StartX > (1920 - Me.Size.Width) Then StartX = 1920 - Me.Size.Width


        If StartY < 0 Then StartY = 0
        If StartY > (1200 - Me.Size.Height) Then StartY = 1200 - Me.Size.Height
        Me.DesktopBounds = New Rectangle(StartX, StartY, Me.Size.Width, Me.Size.Height)
#End Region

#Region "File Transfer"
        AutoUpdatesToolStripMenuItem.Checked = CheckVersion
        If CheckVersion Then

            ' The trimmed first line of the downloaded file is the offered version; the file is
            ' deleted once read.
            If FileDownload("https://updates.example/CCDN_Version.txt", Folder_Updates & "Version.txt") Then
                Dim FSO As Object
                Dim txtfil, vers As Object
                FSO = CreateObject("Scripting.FileSystemObject")
                txtfil = FSO.OpenTextFile(Folder_Updates & "Version.txt")
                vers = txtfil.readline.trim
                txtfil.Close()
                FSO.Deletefile(Folder_Updates & "Version.txt")

                If IsNewVersion(vers) Then
                    If MsgBox("A new version " + vers + " is available" & vbCrLf & vbCrLf & "Download and install now?", MsgBoxStyle.YesNo, "CCDNavigator") = MsgBoxResult.Yes Then
                        Notify("UPDATED")
                        Me.Hide()
                        ' setup.exe is launched and the process exited only when both the download
                        ' and the extraction succeed; any failure falls through and shows the form
                        ' again.
                        If FileDownload("https://updates.example/CCDN2.zip", Folder_Updates & "CCDN2.zip") Then
                            If MyZipRead(Folder_Updates & "CCDN2.zip", Folder_Updates) = True Then
                                FSO.Deletefile(Folder_Updates & "CCDN2.zip")

                                WaitScreen.Close()

                                Process.Start(Folder_Updates & "setup.exe")
                                System.Environment.Exit(System.Environment.ExitCode)
                            End If
                        End If
                        Me.Show()
                    End If
                End If
            End If
        End If
        ' Or evaluates both tests, so a missing encrypted marker in either photo folder triggers
        ' the offer.
        If Not My.Computer.FileSystem.FileExists(Photos_AIC & Encrypt("3C273", "YesNowIsTheTimeToTryCCDNavigator", True) & ".jpg") Or Not My.Computer.FileSystem.FileExists(Photos_DSE & Encrypt("3C273", "YesNowIsTheTimeToTryCCDNavigator", True) & ".jpg") Then

            If MsgBox("Thumbnails are not fully installed" + vbCrLf + vbCrLf + "It can take a long time to download and install the thumbnails" + vbCrLf + vbCrLf + "Be sure your computer is on AC power and connected to the Internet" + vbCrLf + vbCrLf + "Do you wish to intall them now?", MsgBoxStyle.YesNo, "CCDNavigator") = MsgBoxResult.Yes Then
                Notify("TNSDNLD")
                DownloadThumbnails()
            End If
        End If

#End Region

    End Sub
    ''' <summary>
    ''' Rebuilds the target list from the current catalog choice: viewers are closed, objects are
    ''' imported, filtered and sorted by precedence, the first page is shown, then favorites are
    ''' checked.
    ''' </summary>
    Public Sub SetupWindow()
        Visible = False

        ' CloseAll also redraws the page from the previous list; the LoadPictures call below then
        ' redraws it from the new one.
        CloseAll()

        Objects.Import(Chooser.CatalogChoice & ".xml")
        Objects.Filter(Chooser.CatalogChoice & ".xml")
        Objects.Sort("Precedence")

        SortByPrecedence.BackColor = ButtonHiLite
        SortByID.BackColor = ButtonColor
        SortByAvailability.BackColor = ButtonColor
        SortBySize.BackColor = ButtonColor
        SortByTransit.BackColor = ButtonColor
        TargetRow = 0
        PagePosn.Minimum = 0
        ' With LargeChange 25 the highest value a user can scroll to is Maximum - 25 + 1, which is
        ' N_Obj - 1, the last target index: 100 targets give Maximum 123 and a top value of 99.
        PagePosn.Maximum = Objects.N_Obj + 25 - 2
        PagePosn.LargeChange = 25
        PagePosn.SmallChange = 1
        PagePosn.Value = 0

        ' The form stays hidden while LoadPictures fills the slots and is shown afterwards.
        LoadPictures()
        Visible = True

        CheckFavs()
    End Sub
End Class
End Namespace
